' Shows the per-branch binding settings stored in LIB_SRLBINDINGPARAMETER in a grid, with a branch
' filter above it. Adding and editing go through the FrmSrlAddBindPara dialog, and deleting goes
' through ticked rows or the delete column. Each saved dialog and each confirmed delete rebuilds
' the grid through loadAllPara. The handlers share the strSQL, Comm and LocId fields, and LocId
' holds the branch id of the row last clicked.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPOSrlBinding
    Inherits _inheritForm

    Const formID As Integer = 64

    Dim strSQL As String = ""
    Dim DA As OracleDataAdapter
    Dim DS As DataSet
    Dim Comm As OracleCommand

    Dim LocId As String
    ''' <summary>
    ''' The branch list must load before the grid, because loadAllPara reads
    ''' cmbLocation.SelectedIndex to decide whether to filter by branch.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call loadLocationfilter()
        Call loadAllPara()
    End Sub

    Private Sub loadLocationfilter()
        ' Sorts on the lowercase form of the same display text, so the order ignores case.
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"
        Dim db As New Database.DbExecute()
        Dim dt_locationGrid = db.GetRows(strSQL)
        ' GetRows returns Nothing on failure, and the reason is then read from GetError.
        If dt_locationGrid Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") + vbCrLf + errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' The all-branches row gets id 999 and goes to the top. Its value is never used as a
        ' filter, because loadAllPara tests the index, not the value.
        Dim dr = dt_locationGrid.NewRow()
        dr(0) = 999
        dr(1) = getMessage("ทุกสาขา")
        dt_locationGrid.Rows.InsertAt(dr, 0)

        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dt_locationGrid
        ' Index 0 selects the all-branches row. SelectionChangeCommitted fires only on user
        ' choice, so this line does not trigger a second reload.
        cmbLocation.SelectedIndex = 0
    End Sub

    Private Sub loadAllPara()
        ' Delete stays disabled until rows are actually loaded.
        dgvSetBindPara.Rows.Clear()
        TsBindParaAdd.Enabled = True
        TsBindParaDel.Enabled = False

        strSQL = "select a.*, LOCATIONNAMETHAI "
        ' Index 0 is the inserted all-branches row, and -1 means the list was not loaded, so no branch condition is added.
        If cmbLocation.SelectedIndex <= 0 Then
            strSQL &= "from LIB_SRLBINDINGPARAMETER a, lib_location b where a.locationid=b.locationid "
        Else
            ' Doubling quotes keeps an id such as O'K inside the literal as 'O''K'.
            strSQL &= "from LIB_SRLBINDINGPARAMETER a, lib_location b where a.locationid=b.locationid and b.locationid = '" & cmbLocation.SelectedValue.ToString.Replace("'", "''") & "' "
        End If

        ' to_number sorts branch ids numerically, so 10 comes after 9 rather than between 1 and 2.
        strSQL &= "order by to_number(a.locationid)"
        Dim db As New Database.DbExecute()
        Dim dt = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errmsg As String = db.GetError
            If errmsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") + vbCrLf + errmsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' When no settings exist, the method returns with an empty grid, Delete disabled and LocId
        ' left unchanged.
        If dt.Rows.Count = 0 Then
            MessageBox.Show(getMessage("ยังไม่มีการกำหนดข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim autoPrepare As String = ""
        For Each dr As DataRow In dt.Rows
            ' The six values fill the columns in order: an unticked box, two blank texts, the edit
            ' image, the delete icon and a blank. The named cells are then filled by column name.
            dgvSetBindPara.Rows.Add(False, "", "", ColBindEdit.Image, My.Resources.Resources.GridDelete16, "")
            Dim drRow As DataGridViewRow = dgvSetBindPara.Rows(dgvSetBindPara.Rows.Count - 1)
            drRow.Cells("ColBindLocName").Value = dr("LOCATIONNAMETHAI").ToString
            ' Only the exact text Yes shows the auto-prepare label. Any other value, including
            ' null, shows the other label.
            If dr("AUTOPREPARE").ToString = "Yes" Then
                autoPrepare = getMessage("รวบตัวเล่มให้อัตโนมัติ")
            Else
                autoPrepare = getMessage("ไม่รวบตัวเล่ม")
            End If
            drRow.Cells("ColBindPre").Value = autoPrepare
            drRow.Cells("ColBindLocID").Value = dr("LOCATIONID").ToString
            drRow = Nothing
        Next

        TsBindParaDel.Enabled = dgvSetBindPara.Rows.Count > 0

        If dgvSetBindPara.Rows.Count > 0 Then
            ' Presets LocId to the first row so it has a value before any click.
            LocId = dgvSetBindPara.Rows.Item(0).Cells("ColBindLocID").Value.ToString
        End If
    End Sub

    Private Sub TsBindParaAdd_Click(sender As Object, e As EventArgs) Handles TsBindParaAdd.Click
        ' An empty branch id opens the dialog for a new setting, whereas edits pass the row's
        ' branch id.
        Dim frm As New FrmSrlAddBindPara("")
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadAllPara()
        End If

    End Sub

    ''' <summary>
    ''' Keys are branch ids and values are branch names for the prompt. Each Yes deletes that
    ''' branch's setting at once and reloads the grid; each No clears every tick in the grid.
    ''' </summary>
    Private Sub deleteBindPara(ByVal arBindPara As Dictionary(Of String, String))
        ' One DbExecute is reused, and its connection is opened and closed once for each confirmed
        ' branch.
        Dim DbExecute As New Database.DbExecute
        For Each dr As KeyValuePair(Of String, String) In arBindPara
            If MessageBox.Show(getMessage("ท่านต้องการการลบรายการเอกสารของสาขา""{0}"" ใช่หรือไม่ ", dr.Value), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                strSQL = "delete from LIB_SRLBINDINGPARAMETER where locationid=:locationid"
                DbExecute.OpenConn(Nothing)
                Try
                    Comm = New OracleCommand(strSQL, DbExecute.Conn)
                    Comm.Parameters.Add(New OracleParameter("locationid", dr.Key))
                    Comm.ExecuteNonQuery()
                Finally
                    ' The command is disposed and the connection closed even when the delete
                    ' throws. The exception still leaves the method, and the reload is skipped.
                    If Comm IsNot Nothing Then Comm.Dispose()
                    DbExecute.CloseConn(Nothing)
                End Try
                ' Reloading rebuilds the grid and drops all ticks. The loop still goes on to
                ' prompt for the remaining keys, because the dictionary was filled beforehand.
                loadAllPara()
            Else
                For Each gvr As DataGridViewRow In dgvSetBindPara.Rows
                    gvr.Cells("ColBindChk").Value = False
                Next
            End If
        Next
    End Sub

    Private Sub TsBindParaDel_Click(sender As Object, e As EventArgs) Handles TsBindParaDel.Click
        Dim arBindToDel As New Dictionary(Of String, String)
        ' EndEdit commits a tick still being edited, so the last one is counted.
        dgvSetBindPara.EndEdit()
        For Each dr As DataGridViewRow In dgvSetBindPara.Rows
            ' CBool turns the tick value into a Boolean, and rows start with False from
            ' loadAllPara.
            If CBool(dr.Cells("ColBindChk").Value) Then
                ' The indexer keeps one entry per branch id, so a repeated id overwrites the name
                ' instead of throwing as Add would.
                arBindToDel(dr.Cells("ColBindLocID").Value.ToString) = dr.Cells("ColBindLocName").Value.ToString
            End If
        Next

        If arBindToDel.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        deleteBindPara(arBindToDel)
    End Sub

    Private Sub dgvSetBindPara_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSetBindPara.CellClick
        ' Clicks on a header or the row-header area report -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        LocId = dgvSetBindPara.CurrentRow.Cells("ColBindLocID").Value.ToString
        Dim colname As String = dgvSetBindPara.Columns(e.ColumnIndex).Name
        If colname = dgvSetBindPara.Columns("ColBindEdit").Name Then
            Dim frm As New FrmSrlAddBindPara(LocId)
            If frm.ShowDialog = DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call loadAllPara()
            End If
        ElseIf colname = dgvSetBindPara.Columns("ColBindDel").Name Then
            ' Wraps the single row in a dictionary so it goes through the same confirm, delete and
            ' reload path as ticked rows.
            deleteBindPara(New Dictionary(Of String, String) From {{LocId, dgvSetBindPara.CurrentRow.Cells("ColBindLocName").Value.ToString}})
        End If
    End Sub

    Private Sub dgvSetBindPara_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSetBindPara.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' A double-click on any data cell opens the editor for that row's branch.
        LocId = dgvSetBindPara.CurrentRow.Cells("ColBindLocID").Value.ToString
        Dim frm As New FrmSrlAddBindPara(LocId)
        If frm.ShowDialog = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call loadAllPara()
        End If
    End Sub

    Private Sub cmbLocation_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbLocation.SelectionChangeCommitted
        ' The reload uses the newly chosen index, and index 0 shows all branches.
        Call loadAllPara()
    End Sub
End Class
