' Shows the holds queued on one circulation item and lets the user reorder them so that holds from
' the item's own location come first, then writes the new queue numbers back to the database. The
' constructor loads the item and fills the read-only grid through DisplayQueueItemHold. Preview
' copies those rows into the edit grid in the new order and renumbers them. Save runs
' TransacEditQueue, which writes the edit grid's numbers, so Preview must run before Save has
' anything to store.
Imports Oracle.ManagedDataAccess.Client
Imports System.Threading
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.Numbers
Public Class FrmCirEditHoldLocationPriority
    Private Const FormID As Integer = 36
    Private strItemid As String
    Private objItem As CirItem
    ''' <summary>
    ''' Taken from the first row of the loaded holds; Preview uses it to pick the starting number.
    ''' </summary>
    Private firstqueueno As Integer = 0

    Public Sub New(itemid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.strItemid = itemid
        objItem = New CirItem(itemid, True)
        DisplayQueueItemHold()
    End Sub
    Public Sub DisplayQueueItemHold()
        ' The grid is cleared first, so a repeated call rebuilds it rather than appending
        ' duplicates.
        dgvItemHold.Rows.Clear()
        If IsNothing(objItem) Then
            Exit Sub
        End If
        Try
            txtbarcode.Text = objItem.Barcode
            txtTitle.Text = objItem.title
            txtlocation.Tag = objItem.locationID
            txtlocation.Text = GetLocationName(objItem.locationID)

            Dim DT As DataTable
            DT = New DataTable
            DT = CirItem.getItemhold(objItem.itemid, True)

            If DT Is Nothing Then
                Exit Sub
            End If
            If DT.Rows.Count > 0 Then
                ' The queue number comes back as text and is converted implicitly to Integer here.
                firstqueueno = DT.Rows(0)("queueno").ToString
                For Each row As DataRow In DT.Rows
                    ' Cell 1 is left blank because RowPrePaint fills it with the row's position.
                    ' The row number, queue number, user, hold and location values feed Preview
                    ' and Save.
                    dgvItemHold.Rows.Add(False,
                                         "",
                                         row("barcode").ToString,
                                         row("PatronName").ToString,
                                         row("userlocationname").ToString,
                                         CDate(to_ShortDate(row("holddate").ToString)).ToString("dd MMM yyyy", Thread.CurrentThread.CurrentUICulture) & to_LongTime(row("holdtime").ToString),
                                         row("queueno").ToString,
                                         "",
                                         "",
                                         row("userid").ToString,
                                         row("holdid").ToString,
                                         row("locationid").ToString)
                Next
                ' Both buttons stay disabled unless there are at least two holds, since a single
                ' hold has nothing to reorder.
                If dgvItemHold.Rows.Count > 1 Then
                    btnPreview.Enabled = True
                    btnSave.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' The message is prefixed with a code built from module "03", this form's ID and step
            ' 1.1, followed by the exception text.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & ex.Message)
        End Try
        Return
    End Sub
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        dgvEdithold.Rows.Clear()
        dgvEdithold.EndEdit()
        Dim RowCollection1 As New List(Of DataGridViewRow)
        Dim RowCollection2 As New List(Of DataGridViewRow)
        For Each row1 As DataGridViewRow In dgvItemHold.Rows
            ' This splits the holds in two while keeping their loaded order within each group. For
            ' example, if the item is at location L and the holds are A (other), B (L), C (other),
            ' the preview order is B, A, C.
            If row1.Cells("Colitemholduserlocationid").Value.ToString = objItem.locationID Then
                RowCollection1.Add(row1)
            Else
                RowCollection2.Add(row1)
            End If
        Next
        For Each row1 As DataGridViewRow In RowCollection1
            ' Clone copies only the row's layout and not its cell values, so the loop below copies
            ' each value. A row can't belong to two grids, so the original row isn't moved.
            Dim row As DataGridViewRow = DirectCast(row1.Clone(), DataGridViewRow)
            For idx As Integer = 0 To row1.Cells.Count - 1
                row.Cells(idx).Value = row1.Cells(idx).Value
            Next
            dgvEdithold.Rows.Add(row)
        Next
        For Each row1 As DataGridViewRow In RowCollection2
            Dim row As DataGridViewRow = DirectCast(row1.Clone(), DataGridViewRow)
            For idx As Integer = 0 To row1.Cells.Count - 1
                row.Cells(idx).Value = row1.Cells(idx).Value
            Next
            dgvEdithold.Rows.Add(row)
        Next

        dgvEdithold.EndEdit()
        ' Numbering starts at 1 only when the first stored queue number was above 1, and at 0
        ' otherwise. The loop below advances a local counter, so another Preview click takes its
        ' start from the same stored value.
        Dim queuenocounter As Integer = If(firstqueueno > 1, 1, 0)
        For Each row As DataGridViewRow In dgvEdithold.Rows
            row.Cells("colHoldeditholdqueueno").Value = queuenocounter.ToString
            queuenocounter += 1
        Next
        dgvEdithold.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' An empty edit grid means Preview was never run, so there is nothing to save.
        If dgvEdithold.Rows.Count = 0 Then
            Return
        End If
        Dim b = TransacEditQueue()
        If b = True Then
            ' Setting DialogResult to OK closes the form when it is shown as a dialog. After a
            ' failed save, the form stays open.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Function TransacEditQueue() As Boolean
        TransacEditQueue = True
        Dim sql As String = "update lib_ciritemhold " &
                           "set queueno = :queueno " &
                           "where holdid = :holdid "
        ' EndEdit commits any cell still being edited, so the values read below include what the
        ' user just typed.
        dgvEdithold.EndEdit()
        With New BelsaVik.Database.DbExecute
            Dim Cmd As OracleCommand
            Dim tran As OracleTransaction
            If .OpenConn Then
                Cmd = .Conn.CreateCommand
                tran = .Conn.BeginTransaction
                Cmd.Transaction = tran
                Try
                    For Each row As DataGridViewRow In dgvEdithold.Rows
                        Cmd.CommandText = sql
                        ' The same command is reused for each row, so the previous row's
                        ' parameters are cleared before new ones are bound.
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.Add(":queueno", row.Cells("colHoldeditholdqueueno").Value.ToString)
                        Cmd.Parameters.Add(":holdid", row.Cells("colHoldeditholdid").Value.ToString)
                        Cmd.ExecuteNonQuery()
                    Next
                    tran.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TransacEditQueue = False
                    ' One transaction covers all rows, so a failure on any row rolls back the rows
                    ' already updated and the stored queue is left as it was.
                    tran.Rollback()
                Finally
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "2") & vbCrLf & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' A failed connection is reported with step code 2.2 and gives False without any
                ' update being attempted.
                Return False
            End If
        End With
    End Function

    Private Sub datagridview_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles _
        dgvEdithold.RowPrePaint,
        dgvItemHold.RowPrePaint
        Dim senderGrid As DataGridView = DirectCast(sender, DataGridView)
        ' Cell 1 shows the row's position counted from 1. It is written only when it differs, so a
        ' matching value is not reassigned on every paint.
        If Not Equals(senderGrid.Rows(e.RowIndex).Cells(1).Value, (e.RowIndex + 1)) Then senderGrid.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
    End Sub
End Class
