''' <summary>
''' Lets the user turn process handling on or off and sort processes into two grids, one for
''' non‑active and one for active, with the active ones kept in a numbered priority order. The full
''' process table is loaded from acqRecord into dtOrg. Loadtodgv splits it by ACTIVESTATUS into
''' dtNonActive and dtActive and refills both grids from those two tables. The activate, deactivate
''' and move buttons first edit rows of dtOrg in memory. They then save the change through
''' acqRecord.UpdateProcesActive, either inside ReOrderID or directly, and call Loadtodgv to redraw.
''' Adding goes through a dialog, and deleting is refused while acqRecord reports the process as in
''' use.
''' </summary>
Public Class frmSetProcessPolicy
    ''' <summary>
    ''' Data access object used for every read and write in this form; its GETError is read after
    ''' calls to tell success (Nothing) from failure.
    ''' </summary>
    Dim acqRecord As New ACQ_RECORD
    ''' <summary>
    ''' Complete process table from the last GetProcess; the code writes it through the
    ''' auto-property backing field _dtOrg and reads it as dtOrg, which is the same storage, and
    ''' every status or order change is applied to its rows.
    ''' </summary>
    Private Property dtOrg As DataTable
    ''' <summary>
    ''' Copies of dtOrg rows built by Loadtodgv and ReOrderID, so editing them does not change
    ''' dtOrg.
    ''' </summary>
    Private Property dtNonActive As DataTable
    Private Property dtActive As DataTable
    ''' <summary>
    ''' One instance reused as scratch for every row while filling the grids; it holds no state
    ''' between loads.
    ''' </summary>
    Private ProcessPolicy As New ValueType.ProcessPolicy
    ''' <summary>
    ''' Holds the stored on/off flag as text; only the exact string "True" counts as on.
    ''' </summary>
    Private ProcessStatus As String = ""

    Private Sub frmSetProcessPolicy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps btAddA 10 pixels right of the active grid's left edge whenever the layout changes,
        ' keeping its current vertical position.
        btAddA.Location = New Point(dgvActive.Location.X + 10, btAddA.Location.Y)
    End Sub

#Region "Form Process"
    Private Sub frmSetProcessPolicy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btAddA.Location = New Point(dgvActive.Location.X + 10, btAddA.Location.Y)
        LSProcess()
    End Sub
#End Region

#Region "Process"
    ''' <summary>
    ''' Reads the saved on/off flag, mirrors it in the combo box (index 1 on, 0 off), and only loads
    ''' the process lists when it is on; when off the panel stays disabled and the grids are not
    ''' filled.
    ''' </summary>
    Private Sub LSProcess()
        ProcessStatus = acqRecord.GetProcessStatus
        If ProcessStatus = "True" Then
            cbbProcessStatus.SelectedIndex = 1
            plProcess.Enabled = True
            GetProcess()
        Else
            cbbProcessStatus.SelectedIndex = 0
            plProcess.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the user's choice immediately and reloads the lists when switching on, so the grids
    ''' reflect the database each time the panel is enabled.
    ''' </summary>
    Private Sub cbbProcessStatus_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbProcessStatus.SelectionChangeCommitted
        If cbbProcessStatus.SelectedIndex = 1 Then
            plProcess.Enabled = True
            acqRecord.UpdateProcesState("True")
            GetProcess()
        Else
            plProcess.Enabled = False
            acqRecord.UpdateProcesState("False")
        End If
    End Sub

    ''' <summary>
    ''' Reloads dtOrg and redraws; if acqRecord reports an error the old table and grids are left as
    ''' they were and the message is shown.
    ''' </summary>
    Private Sub GetProcess()
        Dim errormsg As String = ""
        Dim dtLoaded As DataTable = acqRecord.GetProcessAll
        errormsg = acqRecord.GETError
        If errormsg Is Nothing Then
            _dtOrg = dtLoaded
            Loadtodgv()
        Else
            MessageBox.Show(errormsg)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from dtOrg: non-active rows sorted by name and active rows sorted by
    ''' ORDERID, each numbered from 1 in a display column, with the checkbox cell starting as the
    ''' text "False".
    ''' </summary>
    Private Sub Loadtodgv()
        Dim Filter As String
        Dim Sort As String

        'Non Active
        Filter = "ACTIVESTATUS = '0'"
        Sort = "PROCESSNAME ASC"
        Dim dv As DataView = New DataView(_dtOrg, Filter, Sort, DataViewRowState.CurrentRows)
        _dtNonActive = dv.ToTable
        'Active
        Filter = "ACTIVESTATUS = '1'"
        Sort = "ORDERID ASC"
        Dim dv2 As DataView = New DataView(_dtOrg, Filter, Sort, DataViewRowState.CurrentRows)
        _dtActive = dv2.ToTable

        dgvNonActive.Rows.Clear()
        dgvActive.Rows.Clear()
        ' Rows.Count is used as a Boolean here, so any nonzero count enters the loop and zero
        ' skips it.
        If dtNonActive.Rows.Count Then
            Dim i = 0
            For Each drow As DataRow In dtNonActive.Rows
                With ProcessPolicy
                    i = i + 1
                    .ProcessID = drow.Item("PROCESSID").ToString
                    .ProcessName = drow.Item("PROCESSNAME").ToString
                    dgvNonActive.Rows.Add(New Object() {CStr(False), i, .ProcessID, .ProcessName})
                End With
            Next
        End If

        If dtActive.Rows.Count Then
            Dim i = 0
            For Each drow As DataRow In dtActive.Rows
                With ProcessPolicy
                    i = i + 1
                    .ProcessID = drow.Item("PROCESSID").ToString
                    .ProcessName = drow.Item("PROCESSNAME").ToString
                    .ORDERID = drow.Item("ORDERID").ToString
                    dgvActive.Rows.Add(New Object() {CStr(False), i, .ProcessID, .ProcessName, .ORDERID})
                End With
            Next
        End If
        dgvActive.ClearSelection()
        dgvNonActive.ClearSelection()
    End Sub
#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Clicking either grid clears the other grid's selection and checkboxes, so checked rows exist
    ''' in only one grid at a time and the buttons never act on both.
    ''' </summary>
    Private Sub dgvActive_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvActive.CellClick
        dgvNonActive.ClearSelection()
        For i As Integer = 0 To dgvNonActive.RowCount - 1
            dgvNonActive.Rows(i).Cells(0).Value = False
        Next
    End Sub

    Private Sub dgvNonActive_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNonActive.CellClick
        dgvActive.ClearSelection()
        For i As Integer = 0 To dgvActive.RowCount - 1
            dgvActive.Rows(i).Cells(0).Value = False
        Next
    End Sub


    ''' <summary>
    ''' Toggles the checkbox column by hand; header clicks (row -1) and other columns are ignored,
    ''' and the cell value is parsed from text so both "True"/"False" strings and Booleans work.
    ''' </summary>
    Private Sub dgvNonActive_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNonActive.CellContentClick
        If e.RowIndex <> -1 Then
            If e.ColumnIndex = 0 Then
                Dim value As Boolean = Boolean.Parse(dgvNonActive.Rows(e.RowIndex).Cells(0).Value.ToString())
                If value = True Then
                    dgvNonActive.Rows(e.RowIndex).Cells(0).Value = False
                Else
                    dgvNonActive.Rows(e.RowIndex).Cells(0).Value = True
                End If
            End If
        End If
    End Sub

    Private Sub dgvActive_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvActive.CellContentClick
        If e.RowIndex <> -1 Then
            If e.ColumnIndex = 0 Then
                Dim value As Boolean = Boolean.Parse(dgvActive.Rows(e.RowIndex).Cells(0).Value.ToString())
                If value = True Then
                    dgvActive.Rows(e.RowIndex).Cells(0).Value = False
                Else
                    dgvActive.Rows(e.RowIndex).Cells(0).Value = True
                End If
            End If
        End If
    End Sub
#End Region

#Region "Change Process State"
    ''' <summary>
    ''' Marks every checked non-active row as active in dtOrg, giving them temporary orders 101, 102
    ''' and so on in grid order. ReOrderID then saves all statuses and renumbers the active list
    ''' from 1. For example, with active orders 1 and 2 and two newly checked rows, the temporary
    ''' values are 101 and 102, and these become 3 and 4 if they sort after 1 and 2.
    ''' </summary>
    Private Sub btnActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActive.Click
        Dim Count As Integer = 0
        Dim OrderID As Integer = 100
        For Each drv As DataGridViewRow In dgvNonActive.Rows
            If drv.Cells("ColNAChecked").Value.ToString = "True" Then
                Count += 1
            End If
        Next

        ' Stops before any change when nothing is checked.
        If Count = 0 Then
            MessageBox.Show("Please Select Row in Table Non Active")
            Exit Sub
        End If

        For Each drv As DataGridViewRow In dgvNonActive.Rows
            If drv.Cells("ColNAChecked").Value.ToString = "True" Then
                Dim processID As String = drv.Cells("ColNAProcessID").Value.ToString
                Dim row() As DataRow
                ' Looks up the source row by ID so the change lands in dtOrg, the table that
                ' ReOrderID and Loadtodgv rebuild from.
                row = dtOrg.Select(String.Format("PROCESSID = '{0}'", processID))
                Dim dr As DataRow = row.FirstOrDefault

                OrderID += 1
                dr("ACTIVESTATUS") = "1"
                dr("ORDERID") = OrderID.ToString
                If acqRecord.GETError IsNot Nothing Then MessageBox.Show(acqRecord.GETError)
            End If
        Next

        ReOrderID()
        Loadtodgv()
    End Sub

    ''' <summary>
    ''' Sets ACTIVESTATUS to "0" on each checked active row in dtOrg; nothing is saved until
    ''' ReOrderID writes every row and closes the gaps left in the active numbering.
    ''' </summary>
    Private Sub btnNonActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNonActive.Click
        Dim Count As Integer = 0

        For Each drv As DataGridViewRow In dgvActive.Rows
            If drv.Cells("ColAChecked").Value.ToString = "True" Then
                Count += 1
            End If
        Next

        If Count = 0 Then
            MessageBox.Show("Please Select Row in Table Active")
            Exit Sub
        End If

        For Each drv As DataGridViewRow In dgvActive.Rows
            If drv.Cells("ColAChecked").Value.ToString = "True" Then
                Dim i As Integer = 0
                Dim processID As String = drv.Cells("ColAProcessID").Value.ToString

                Dim row() As DataRow
                row = dtOrg.Select(String.Format("PROCESSID = '{0}'", processID))
                Dim dr As DataRow = row.FirstOrDefault

                dr("ACTIVESTATUS") = "0"
                If acqRecord.GETError IsNot Nothing Then MessageBox.Show(acqRecord.GETError)
            End If
        Next

        ReOrderID()
        Loadtodgv()
    End Sub

    ''' <summary>
    ''' Persists the whole current state from dtOrg. Each non-active process is saved with status
    ''' "0" and an empty order and gets ORDERID 0 in dtOrg. Each active process, in ascending
    ''' ORDERID order, is saved with status "1" and order 1, 2, 3 and so on. For example, active
    ''' orders 2, 5 and 9 become 1, 2 and 3.
    ''' </summary>
    Private Sub ReOrderID()
        Dim Filter As String
        Dim Sort As String
        Filter = "ACTIVESTATUS = '1'"
        Sort = "ORDERID ASC"
        Dim dv2 As DataView = New DataView(_dtOrg, Filter, Sort, DataViewRowState.CurrentRows)
        _dtActive = dv2.ToTable

        'Non Active
        Filter = "ACTIVESTATUS = '0'"
        Sort = "PROCESSNAME ASC"
        Dim dv As DataView = New DataView(_dtOrg, Filter, Sort, DataViewRowState.CurrentRows)
        _dtNonActive = dv.ToTable
        'reset order id non active
        For Each drow As DataRow In dtNonActive.Rows
            Dim processID As String = drow("ProcessID").ToString
            Dim row() As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", processID))
            Dim dr As DataRow = row.FirstOrDefault
            dr("ORDERID") = 0
            acqRecord.UpdateProcesActive(processID, "0", "")
        Next

        'reset order id active
        Dim i As Integer = 0
        For Each drow As DataRow In dtActive.Rows
            i += 1
            Dim processID As String = drow("ProcessID").ToString
            Dim row() As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", processID))
            Dim dr As DataRow = row.FirstOrDefault
            dr("ORDERID") = i.ToString
            acqRecord.UpdateProcesActive(processID, "1", i.ToString)
            ' The grid may still show fewer rows than dtActive just after an activation, so the
            ' priority cell is only updated for rows that exist; Loadtodgv redraws afterwards
            ' anyway.
            If Not i > dgvActive.RowCount Then
                dgvActive.Rows(i - 1).Cells(ColAprio.Name).Value = i.ToString
            End If
        Next
    End Sub

    ''' <summary>
    ''' Swaps one checked active row with the row above it by exchanging priorities. Row priority 3
    ''' becomes 2 and the row above goes from 2 to 3, then the grid is redrawn and the moved row is
    ''' re-checked at its new position. Exactly one checked row is required.
    ''' </summary>
    Private Sub btMoveUpA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoveUpA.Click
        Dim Count As Integer = 0
        Dim irow2check As Integer
        For Each drv As DataGridViewRow In dgvActive.Rows
            If drv.Cells("ColAChecked").Value.ToString = "True" Then
                Count += 1
                irow2check = drv.Index
            End If
        Next

        If Count = 0 Then
            MessageBox.Show("Please Select Row in Table Active")
            Exit Sub
        End If

        If Count > 1 Then
            MessageBox.Show("Please Select 1 Record in Table Active")
            Exit Sub
        End If


        Try
            btMoveUpA.Enabled = False
            Dim ProcessID1, Prio1 As Integer
            Dim ProcessID2, Prio2 As Integer

            ' CInt requires numeric IDs and priorities; a non-numeric value throws and lands in
            ' the Catch.
            ProcessID1 = CInt(dgvActive.Item("ColAProcessID", irow2check).Value)
            Prio1 = CInt(dgvActive.Item("ColAprio", irow2check).Value)
            Prio1 -= 1
            ' On the top row this index is -1, so the grid lookup throws and the Catch shows the
            ' stop message without changing anything.
            ProcessID2 = CInt(dgvActive.Item("ColAProcessID", irow2check - 1).Value)
            Prio2 = CInt(dgvActive.Item("ColAprio", irow2check - 1).Value)
            Prio2 += 1

            Dim row() As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", ProcessID1))
            Dim dr As DataRow = row.FirstOrDefault
            dr("ORDERID") = Prio1
            acqRecord.UpdateProcesActive(ProcessID1.ToString, "1", Prio1.ToString)

            Dim row2 As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", ProcessID2)).FirstOrDefault
            row2("ORDERID") = Prio2
            acqRecord.UpdateProcesActive(ProcessID2.ToString, "1", Prio2.ToString)
            ' Redraw resorts by the new ORDERID values, which is why the checked state must be set
            ' again on the new index below.
            Loadtodgv()

            dgvActive.CurrentCell = dgvActive.Rows(irow2check - 1).Cells(0)
            dgvActive.Rows(irow2check - 1).Cells(ColAChecked.Name).Value = True
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถเลื่อนขึ้นได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            btMoveUpA.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: priority +1 for the checked row and -1 for the row below. On
    ''' the last row the index past the end throws and is reported by the Catch.
    ''' </summary>
    Private Sub btMoveDownA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMoveDownA.Click
        Dim Count As Integer = 0
        Dim irow2check As Integer
        For Each drv As DataGridViewRow In dgvActive.Rows()
            If drv.Cells("ColAChecked").Value.ToString = "True" Then
                Count += 1
                irow2check = drv.Index
            End If
        Next

        If Count = 0 Then
            MessageBox.Show("Please Select Row in Table Active")
            Exit Sub
        End If
        If Count > 1 Then
            MessageBox.Show("Please Select 1 Record in Table Active")
            Exit Sub
        End If


        Try
            btMoveDownA.Enabled = False
            Dim ProcessID1, Prio1 As Integer
            Dim ProcessID2, Prio2 As Integer

            ProcessID1 = CInt(dgvActive.Item("ColAProcessID", irow2check).Value)
            Prio1 = CInt(dgvActive.Item("ColAprio", irow2check).Value)
            Prio1 += 1
            ProcessID2 = CInt(dgvActive.Item("ColAProcessID", irow2check + 1).Value)
            Prio2 = CInt(dgvActive.Item("ColAprio", irow2check + 1).Value)
            Prio2 -= 1

            Dim row() As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", ProcessID1))
            Dim dr As DataRow = row.FirstOrDefault
            dr("ORDERID") = Prio1
            acqRecord.UpdateProcesActive(ProcessID1.ToString, "1", Prio1.ToString)

            Dim row2 As DataRow = _dtOrg.Select(String.Format("PROCESSID = '{0}'", ProcessID2)).FirstOrDefault
            row2("ORDERID") = Prio2
            acqRecord.UpdateProcesActive(ProcessID2.ToString, "1", Prio2.ToString)
            Loadtodgv()
            dgvActive.CurrentCell = dgvActive.Rows(irow2check + 1).Cells(0)
            dgvActive.Rows(irow2check + 1).Cells(ColAChecked.Name).Value = True
        Catch ex As Exception
            MessageBox.Show(getMessage("ไม่สามารถเลื่อนลงได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            btMoveDownA.Enabled = True
        End Try
    End Sub
#End Region

#Region "Add-Delete Procress"
    ''' <summary>
    ''' Opens the add dialog in non-active mode (flag 0) and reloads the lists only if it returns
    ''' OK.
    ''' </summary>
    Private Sub btAddNA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddNA.Click
        Dim formDialog As New DlgSetProcessPolicy
        formDialog.FlagAddProcess = 0
        formDialog.ShowDialog()
        If formDialog.DialogResult = Windows.Forms.DialogResult.OK Then
            GetProcess()
        End If
        formDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the add dialog in active mode with order "100", then reloads and runs ReOrderID so the
    ''' new process gets the next consecutive priority instead of 100.
    ''' </summary>
    Private Sub btAddA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddA.Click
        Dim formDialog As New DlgSetProcessPolicy
        formDialog.FlagAddProcess = 1
        formDialog.OrderID = "100"
        formDialog.ShowDialog()
        If formDialog.DialogResult = Windows.Forms.DialogResult.OK Then
            GetProcess()
            ReOrderID()
        End If
        formDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes exactly one checked non-active process after a Yes/No confirmation that shows its
    ''' name. The delete is refused unless ProcessUseFlag returns "0", and the lists are reloaded
    ''' only when DeleteProcess returns "Success".
    ''' </summary>
    Private Sub btDeleteNA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeleteNA.Click
        Dim Count As Integer = 0
        Dim irowcheck As Integer
        Dim RETvalue As String = ""
        For Each drv As DataGridViewRow In dgvNonActive.Rows
            If drv.Cells(ColNAChecked.Name).Value.ToString = "True" Then
                Count += 1
                irowcheck = drv.Index
            End If
        Next

        Dim ProcessID As String
        If Count = 0 Then
            MessageBox.Show("Please Select Row in Table Active")
            Exit Sub
        End If

        If Count > 1 Then
            MessageBox.Show("Please Select 1 Record in Table Active")
            Exit Sub
        End If
        ProcessID = dgvNonActive.Rows(irowcheck).Cells(ColNAProcessID.Name).Value.ToString
        If MessageBox.Show("คุณต้องการลบ " &
                            dgvNonActive.Rows(irowcheck).Cells(ColNaName.Name).Value.ToString & " หรือไม่",
                            "",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
        Else
            Exit Sub
        End If
        RETvalue = acqRecord.ProcessUseFlag(ProcessID)
        If RETvalue <> "0" Then
            MessageBox.Show(dgvNonActive.Rows(irowcheck).Cells(ColNaName.Name).Value.ToString & " มีการใช้งานอยู่ ไม่สามารถลบรายการได้")
            Exit Sub
        End If
        If acqRecord.DeleteProcess(ProcessID) = "Success" Then
            GetProcess()
        End If
    End Sub

#End Region
End Class
