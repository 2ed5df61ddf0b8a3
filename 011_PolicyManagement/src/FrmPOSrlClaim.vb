' Lists serial claim messages from LIB_SRLCLAIMMESSAGE in a grid, filtered by three combo boxes
' (location, acquisition type, language), and lets the user add, edit or delete them. The
' constructor fills the location combo first, then loads the grid; every filter change, save or
' delete runs loadAllDoc again to rebuild the grid from the database. Adding and editing go
' through the FrmSrlAddClaimDoc dialog. Deleting passes a CDID-to-location map to deleteClaimDoc,
' which asks for confirmation once per entry. DocId and strSQL are form-level state shared by
' these methods.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class FrmPOSrlClaim
    Inherits _inheritForm
    Const formID As Integer = 53
    Dim strSQL As String = ""
    Dim DA As OracleDataAdapter
    Dim DS As DataSet
    Dim Comm As OracleCommand
    ''' <summary>
    ''' CDID of the row last clicked, or of the first grid row after a reload; empty when the grid
    ''' has no rows.
    ''' </summary>
    Dim DocId As String = ""
    Dim AcqType As String = ""
    Dim Lang As String = ""
    Dim LocId As String

#Region "Form Control"
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadAllfilter()
        ' Must run after loadAllfilter, because loadAllDoc reads the combos' selected items, which
        ' loadAllfilter sets to index 0.
        loadAllDoc()

    End Sub
#End Region

#Region "Load Data"
    Private Sub loadAllfilter()

        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"

        Dim DbExecute As New DbExecute
        Dim Data As DataTable = DbExecute.GetRows(strSQL)

        If Data Is Nothing Then
            Dim Err As String = DbExecute.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Inserts a row with id 999 at index 0; loadAllDoc treats index 0 of each combo as "no
        ' filter on this column".
        Dim row As DataRow
        row = Data.NewRow
        row(0) = 999
        row(1) = getMessage("ทุกสาขา")
        Data.Rows.InsertAt(row, 0)

        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = Data
        cmbLocation.SelectedIndex = 0
        ' The acquisition and language combos are also reset to index 0 here, so the first grid
        ' load is unfiltered.
        cmbAcq.SelectedIndex = 0
        cmbLang.SelectedIndex = 0
    End Sub
    Private Sub loadAllDoc()
        DocId = ""
        dgvDocClaim2.Rows.Clear()

        TsDclaimAdd.Enabled = True
        TsDclaimDel.Enabled = False
        ' AcqType is compared in SQL exactly as the combo text appears; Lang is mapped to the
        ' stored codes "tha" or "eng", or to empty for the index-0 entry.
        AcqType = cmbAcq.SelectedItem.ToString
        Lang = cmbLang.SelectedItem.ToString
        If Lang = getMessage("ทุกภาษา") Then
            Lang = ""
        End If

        If Lang = getMessage("ไทย") Then
            Lang = "tha"
        End If

        If Lang = getMessage("อังกฤษ") Then
            Lang = "eng"
        End If

        strSQL = "select a.*, LOCATIONNAMETHAI "
        ' Each combo is either at index 0 (no filter) or not, so the eight branches cover every
        ' combination and exactly one adds the FROM and WHERE text. The location filter uses
        ' SelectedValue (locationid); the other two use the mapped strings.
        If cmbLocation.SelectedIndex = 0 And cmbAcq.SelectedIndex = 0 And cmbLang.SelectedIndex = 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid "
        ElseIf cmbLocation.SelectedIndex = 0 And cmbAcq.SelectedIndex <> 0 And cmbLang.SelectedIndex <> 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid "
            strSQL &= "and ACQTYPE = '" & AcqType & "' and a.LANGUAGE = '" & Lang & "'"
        ElseIf cmbLocation.SelectedIndex = 0 And cmbAcq.SelectedIndex <> 0 And cmbLang.SelectedIndex = 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid "
            strSQL &= "and ACQTYPE = '" & AcqType & "'"
        ElseIf cmbLocation.SelectedIndex = 0 And cmbAcq.SelectedIndex = 0 And cmbLang.SelectedIndex <> 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid "
            strSQL &= "and a.LANGUAGE = '" & Lang & "'"
        ElseIf cmbLocation.SelectedIndex <> 0 And cmbAcq.SelectedIndex = 0 And cmbLang.SelectedIndex <> 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid and b.locationid = '" & cmbLocation.SelectedValue.ToString & "' "
            strSQL &= "and a.LANGUAGE = '" & Lang & "'"
        ElseIf cmbLocation.SelectedIndex <> 0 And cmbAcq.SelectedIndex = 0 And cmbLang.SelectedIndex = 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid and b.locationid = '" & cmbLocation.SelectedValue.ToString & "' "
        ElseIf cmbLocation.SelectedIndex <> 0 And cmbAcq.SelectedIndex <> 0 And cmbLang.SelectedIndex = 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid and b.locationid = '" & cmbLocation.SelectedValue.ToString & "' "
            strSQL &= "and ACQTYPE = '" & AcqType & "'"
        ElseIf cmbLocation.SelectedIndex <> 0 And cmbAcq.SelectedIndex <> 0 And cmbLang.SelectedIndex <> 0 Then
            strSQL &= "from LIB_SRLCLAIMMESSAGE a, lib_location b where a.locationid=b.locationid and b.locationid = '" & cmbLocation.SelectedValue.ToString & "' "
            strSQL &= "and ACQTYPE = '" & AcqType & "' and a.LANGUAGE = '" & Lang & "'"
        End If

        ' CDID is ordered numerically, so "10" sorts after "9".
        strSQL &= "order by to_number(cdid)"
        Dim DbExecute As New DbExecute
        Dim Data As DataTable = DbExecute.GetRows(strSQL)
        Dim strLang As String

        If Data Is Nothing Then
            Dim Err As String = DbExecute.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbCrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' No rows leaves the grid empty, DocId empty and the delete button disabled from above.
        If Data.Rows.Count = 0 Then
            MessageBox.Show(getMessage("ยังไม่มีการกำหนดข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        For Each dr As DataRow In Data.Rows
            dgvDocClaim2.Rows.Add(1)
            With dgvDocClaim2.Rows(dgvDocClaim2.Rows.Count - 1)
                .Cells.Item("ColDclaimLoc").Value = dr("LOCATIONNAMETHAI").ToString
                .Cells.Item("ColDocAcq").Value = dr("ACQTYPE").ToString
                ' Any stored language other than "tha" is shown with the second label, not only
                ' "eng".
                If dr("LANGUAGE").ToString = "tha" Then
                    strLang = "ไทย"
                Else
                    strLang = "อังกฤษ"
                End If
                .Cells.Item("ColDocLang").Value = strLang
                .Cells.Item("ColDclaimData").Value = dr("MESSAGE1").ToString
                .Cells.Item("ColDclaimId").Value = dr("CDID").ToString
                ' Hidden columns keep the raw acquisition type and location id next to the display
                ' text, and ColDclaimId is the key used for edit and delete.
                .Cells.Item("ColDcAcqType").Value = dr("ACQTYPE").ToString
                .Cells.Item("ColDcLocID").Value = dr("locationid").ToString
            End With
        Next

        TsDclaimDel.Enabled = dgvDocClaim2.Rows.Count > 0
        ' Clearing the select-all box raises its CheckedChanged only if it was ticked, which then
        ' unticks every row.
        ChkDcAll.Checked = False

        If dgvDocClaim2.Rows.Count > 0 Then
            DocId = dgvDocClaim2.Rows(0).Cells("ColDclaimId").Value.ToString
        End If

    End Sub
#End Region

#Region "Delete Message"
    ''' <summary>
    ''' Keys are CDIDs to delete, values are location names shown in the prompt. Each entry gets its
    ''' own Yes/No question, so the user can approve some and refuse others.
    ''' </summary>
    Private Sub deleteClaimDoc(ByVal arDcCalim As Dictionary(Of String, String))
        Dim msg As String = ""
        Dim DbExecute As New DbExecute
        For Each dr As KeyValuePair(Of String, String) In arDcCalim
            Dim msg2 As String = getMessage("ท่านต้องการการลบรายการเอกสารของสาขา""{0}"" ใช่หรือไม่ ", dr.Value)
            If MessageBox.Show(msg2, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                strSQL = "delete from LIB_SRLCLAIMMESSAGE where cdid=:cdid"

                ' One DbExecute is reused, but the connection is opened and closed around each
                ' single delete.
                DbExecute.OpenConn(Nothing)
                Try
                    Comm = New OracleCommand(strSQL, DbExecute.Conn)
                    ' CDID is sent as a bound parameter rather than concatenated into the SQL.
                    Comm.Parameters.Add(New OracleParameter("cdid", dr.Key))
                    Comm.ExecuteNonQuery()
                Finally
                    If Comm IsNot Nothing Then Comm.Dispose()
                    DbExecute.CloseConn(Nothing)
                End Try
                ' Reloading after each deletion rebuilds the grid and resets its checkboxes before
                ' the next prompt.
                loadAllDoc()
            Else
                ' Refusing one entry unticks every row in the grid, while the loop still goes on
                ' to ask about the remaining entries.
                For Each gvr As DataGridViewRow In dgvDocClaim2.Rows
                    gvr.Cells("ColDclaimChk").Value = False
                Next
            End If
        Next

    End Sub
#End Region

#Region "Selection Changed"

    ''' <summary>
    ''' Each committed selection change reloads the grid with all three current filters, not only
    ''' the one changed.
    ''' </summary>
    Private Sub cmbLocation_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectionChangeCommitted
        loadAllDoc()
    End Sub
    Private Sub cmbAcq_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAcq.SelectionChangeCommitted
        loadAllDoc()
    End Sub

    Private Sub cmbLang_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLang.SelectionChangeCommitted
        loadAllDoc()
    End Sub
#End Region

#Region "Toolbar Button Click"
    Private Sub TsDclaimAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsDclaimAdd.Click
        ' Passes 0 where the edit paths pass the selected row's CDID.
        Dim ff As New FrmSrlAddClaimDoc(0)

        If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllDoc()
        End If

    End Sub
    Private Sub TsDclaimDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsDclaimDel.Click

        Dim arDctoDel As New Dictionary(Of String, String)
        ' Commits a checkbox edit still in progress, so the last click is seen by the loop below.
        dgvDocClaim2.EndEdit()
        For Each dr As DataGridViewRow In dgvDocClaim2.Rows
            If CBool(dr.Cells("ColDclaimChk").Value) Then
                ' Dictionary.Add throws on a repeated key, so this relies on CDIDs being distinct
                ' across grid rows.
                arDctoDel.Add(dr.Cells("ColDclaimId").Value.ToString, dr.Cells("ColDclaimLoc").Value.ToString)
            End If
        Next

        If arDctoDel.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        deleteClaimDoc(arDctoDel)
        ' Reloads once more after deleteClaimDoc, which also covers the case where every prompt
        ' was refused.
        loadAllDoc()

    End Sub
#End Region

#Region "Datagridview Dobleclick and Clicking"
    Private Sub ChkDcAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkDcAll.CheckedChanged
        For Each dr As DataGridViewRow In dgvDocClaim2.Rows
            dr.Cells("ColDclaimChk").Value = ChkDcAll.Checked
        Next dr

    End Sub
    Private Sub dgvDocClaim2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocClaim2.CellClick
        ' Index -1 means a header was clicked; there is no data row to act on.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        ' DocId is taken from CurrentRow, which the click has already moved to the clicked row.
        DocId = dgvDocClaim2.CurrentRow.Cells("ColDclaimId").Value.ToString

        ' Only the edit and delete button columns react here; clicks on other columns just update
        ' DocId.
        Select Case dgvDocClaim2.Columns(e.ColumnIndex).Name
            Case dgvDocClaim2.Columns.Item("ColDcEdit").Name
                ' CInt requires the CDID text to be numeric and throws otherwise.
                Dim ff As New FrmSrlAddClaimDoc(CInt(DocId))
                If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadAllDoc()
                End If

            Case dgvDocClaim2.Columns.Item("ColDcDel").Name
                Dim arDocToDel As New Dictionary(Of String, String)
                ' Builds a one-entry map so the single-row delete shares the confirmation and SQL
                ' path of the toolbar delete.
                arDocToDel.Add(dgvDocClaim2.CurrentRow.Cells("ColDclaimId").Value.ToString, dgvDocClaim2.CurrentRow.Cells("ColDclaimLoc").Value.ToString)
                deleteClaimDoc(arDocToDel)
                loadAllDoc()
        End Select


    End Sub
    ''' <summary>
    ''' Double-clicking any cell opens the same edit dialog as the edit button column.
    ''' </summary>
    Private Sub dgvDocClaim2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocClaim2.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        DocId = dgvDocClaim2.CurrentRow.Cells("ColDclaimId").Value.ToString

        Dim ff As New FrmSrlAddClaimDoc(CInt(DocId))
        If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllDoc()
        End If

    End Sub

#End Region
End Class
