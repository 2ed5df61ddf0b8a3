' Lists the check-status entries from LIB_SRLSTATUS (rows whose SRLSTSCOLNAME is CheckStatus) in a
' grid and lets the user add, edit and delete them. loadAllStatus rebuilds the grid, the count
' label and the toolbar state, and it runs again after every confirmed add, edit or delete.
' Deletes come either from the checkbox column through the toolbar or from a delete cell on one
' row. Both paths pass a dictionary of id to display name into deleteStatus. StsID is shared
' across the handlers and holds the id of the clicked row, or of the first row after a load.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types


Public Class FrmPOSrlChkStatus
    Inherits _inheritForm

#Region "Variable"
    ''' <summary>
    ''' Used as the second part of every error code shown, in the form 01.formID.step.sub.
    ''' </summary>
    Private Const formID As Integer = 54
    Private strSQL As String = ""
    Private dr As OracleDataReader
    Private Comm As OracleCommand
    Private StsID As String = ""
#End Region

#Region "Constructor"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        loadAllStatus()
    End Sub

#End Region

#Region "Overried Function"


    ''' <summary>
    ''' Recomputes only the count label from the rows already in the grid, without querying the
    ''' database again.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblPt.Text = getMessage("สถานะที่มีทั้งหมด {0} รายการ", dgvStatus.Rows.Count.ToString("#,##0"))
    End Sub


#End Region

#Region "Function"

    ''' <summary>
    ''' Clears the grid and StsID, then refills them from the database. The ids are sorted with
    ''' to_number, so for example 10 comes after 9 instead of after 1.
    ''' </summary>
    Private Sub loadAllStatus()
        StsID = ""
        dgvStatus.Rows.Clear()
        TsStsAdd.Enabled = True
        TsStsDel.Enabled = False
        strSQL = "select * from LIB_SRLSTATUS where SRLSTSCOLNAME = 'CheckStatus' " _
         & "order by to_number(SRLSTSID)"
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        ' When GetRows returns Nothing and an error text is present, the error is shown and the
        ' load stops, leaving the grid empty.
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        For Each row As DataRow In dt.Rows
            ' Adds one blank row and fills it through the last index, which is the row just added.
            dgvStatus.Rows.Add(1)
            With dgvStatus.Rows(dgvStatus.Rows.Count - 1)
                .Cells("ColStsName").Value = row("SRLSTSNAME").ToString
                .Cells("ColStsDesc").Value = row("SRLSTSDESC").ToString
                .Cells("ColStsId").Value = row("SRLSTSID").ToString
            End With
        Next
        ' Delete stays disabled on an empty list. Unchecking the select-all box can fire its
        ' CheckedChanged handler, which clears the check cells of the new rows.
        TsStsDel.Enabled = dgvStatus.Rows.Count > 0
        ChkStAll.Checked = False
        lblPt.Text = getMessage("สถานะที่มีทั้งหมด {0} รายการ", dgvStatus.Rows.Count.ToString("#,##0"))
        If dgvStatus.Rows.Count > 0 Then
            ' Defaults StsID to the first listed status until a cell is clicked.
            StsID = dgvStatus.Rows(0).Cells("ColStsId").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Handles each id/name pair on its own, so a refused or in-use status does not stop the
    ''' others. A database error while counting usage exits at once and skips the remaining entries.
    ''' </summary>
    Private Sub deleteStatus(ByVal arStatus As Dictionary(Of String, String))
        Dim errMsg As String = ""
        Dim db As New Database.DbExecute
        For Each m As KeyValuePair(Of String, String) In arStatus
            Select Case m.Key
                ' These ids are refused with a warning and are never deleted.
                Case "28", "29", "30", "31", "41", "46", "47", "48", "49", "57", "74", "90"
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & getMessage("สถานะ ""{0}"" เป็นสถานะตั้งต้นของระบบ ไม่สามารถลบได้", m.Value), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case Else
                    ' Counts the check-in rows that still reference this status. Single quotes in
                    ' the key are doubled before it is placed in the SQL text.
                    strSQL = "select count(checkinid) as cnt from LIB_SRLCHECKIN where CHECKSTATUS = '" & m.Key.Replace("'", "''") & "'"
                    Dim cnt As String = db.GetResult(strSQL)
                    ' An empty result with an error aborts the whole batch. An empty result with
                    ' no error falls through to the delete.
                    If cnt = "" Then
                        errMsg = db.GetError
                        If errMsg <> "" Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & errMsg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    ElseIf cnt > "0" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & getMessage("สถานะ ""{0}"" มีการใช้งานอยู่ ไม่สามารถลบได้", m.Value), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Continue For
                    End If

                    ' Opens a connection for each deleted status. Finally disposes the command and
                    ' closes the connection even if ExecuteNonQuery throws, and the exception
                    ' still propagates.
                    If db.OpenConn Then
                        strSQL = "delete from LIB_SRLSTATUS where SRLSTSID = :stsId"
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Try
                            Comm.Parameters.Add(New OracleParameter("stsId", m.Key))
                            Comm.ExecuteNonQuery()
                        Finally
                            Comm.Dispose()
                            db.CloseConn()
                        End Try
                    End If
            End Select

        Next
    End Sub

#End Region

#Region "Procedure"

    Private Sub TsStsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsStsAdd.Click
        Dim frm As New FrmSrlAddStatus("", "", 0)
        If frm.ShowDialog() = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllStatus()
        End If

    End Sub

    Private Sub TsStsDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsStsDel.Click
        Dim chkStsList As New Dictionary(Of String, String)
        ' Commits a pending checkbox edit so that the box the user just ticked is read as checked.
        dgvStatus.EndEdit()
        For Each row As DataGridViewRow In dgvStatus.Rows
            If CBool(row.Cells("ColStsChk").Value) Then
                chkStsList.Add(row.Cells("ColStsId").Value.ToString, row.Cells("ColStsName").Value.ToString)
            End If
        Next
        If chkStsList.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The confirmation text includes how many statuses were selected.
        Dim msg As String = getMessage("ท่านต้องการลบรายการสถานะจำนวน {0} รายการ ใช่หรือไม่", chkStsList.Count)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            deleteStatus(chkStsList)
            loadAllStatus()
        End If

    End Sub

    Private Sub dgvStatus_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStatus.CellClick
        ' Clicks on header cells report index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        StsID = dgvStatus.CurrentRow.Cells("ColStsId").Value.ToString
        Dim stsName As String = dgvStatus.CurrentRow.Cells("ColStsName").Value.ToString
        Dim stsDesc As String = dgvStatus.CurrentRow.Cells("ColStsDesc").Value.ToString
        Select Case dgvStatus.Columns(e.ColumnIndex).Name
            Case dgvStatus.Columns("ColStsEdit").Name
                ' CInt requires the stored id to be numeric. Adding a status passes 0 and empty
                ' strings instead.
                Dim frm As New FrmSrlAddStatus(stsName, stsDesc, CInt(StsID))
                If frm.ShowDialog() = DialogResult.OK Then
                    MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loadAllStatus()
                End If
            Case dgvStatus.Columns("ColStsDel").Name

                Dim msg As String = getMessage("ท่านต้องการลบสถานะ""{0}"" ใช่หรือไม่", dgvStatus.CurrentRow.Cells("ColStsName").Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Wraps the single row in a dictionary so it goes through the same
                    ' protected-id and usage checks as a bulk delete.
                    deleteStatus(New Dictionary(Of String, String) From {{dgvStatus.CurrentRow.Cells("ColStsId").Value.ToString, _
                                                dgvStatus.CurrentRow.Cells("ColStsName").Value.ToString}})
                    loadAllStatus()
                End If
        End Select
    End Sub

    Private Sub dgvStatus_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStatus.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        StsID = dgvStatus.CurrentRow.Cells("ColStsId").Value.ToString
        Dim Name As String = dgvStatus.CurrentRow.Cells("ColStsName").Value.ToString
        Dim stsDesc As String = dgvStatus.CurrentRow.Cells("ColStsDesc").Value.ToString
        ' A double-click on any cell opens the same editor as the edit cell does.
        Dim frm As New FrmSrlAddStatus(Name, stsDesc, CInt(StsID))
        If frm.ShowDialog() = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadAllStatus()
        End If

    End Sub

    Private Sub ChkStAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStAll.CheckedChanged
        For Each row As DataGridViewRow In dgvStatus.Rows
            ' Sets every row's check cell to match the select-all box.
            row.Cells("ColStsChk").Value = ChkStAll.Checked
        Next
    End Sub

#End Region

End Class
