' Shows item-class groups in one grid, each row being a group with its member item-class names
' joined into one string, and item classes that belong to no group in a second grid. Both grids
' are filled by the two loader methods, and every add, edit, double-click or delete path calls
' them again in the same order so the two lists stay consistent. Deleting runs one Oracle
' transaction that detaches member classes, removes the group rows and their occupancy rows, and
' resets the policy limit of the detached classes. The strSQL field is shared scratch text that
' each loader and the delete routine overwrites before use.
Imports BelsaVik

Public Class UcCirGroupSumcir
    Private Const FormID As Integer = 96
    Dim strSQL As String
    Dim DbExecute As BelsaVik.Database.DbExecute
    Private Sub UcCirGroupSumcir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_groupsumcir()
        Load_Itemclass()
    End Sub
    ''' <summary>
    ''' Shared by both grids: column 1 is added empty by the loaders and filled here with a 1-based
    ''' row number, so row index 0 shows 1.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) _
 Handles dgvItemClass.RowPrePaint, dgvItemclassGroup.RowPrePaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Writes only when the shown text differs, so repeated paints do not keep re-assigning the
        ' cell once it is numbered.
        If CStr(dgv.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    Private Sub dgvItemClass_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemClass.CellDoubleClick
        ' Header cells report index -1, so double-clicking a header opens nothing.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' Unlike the group grid, no ID is read from the clicked row; the dialog is always opened
        ' with the fixed argument "0".
        Dim frmEditGroupsumcir As New FrmEditGroupsumcir("0")
        If frmEditGroupsumcir.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_groupsumcir()
            Call Load_Itemclass()

        End If
    End Sub
    Private Sub dgvItemclassGroup_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemclassGroup.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        ' The group ID comes from the hidden ColIGGrpID column that Load_groupsumcir fills from
        ' grpid.
        Dim Grp_ID As String = dgvItemclassGroup.Item("ColIGGrpID", e.RowIndex).Value.ToString()
        Dim frmEditGroupsumcir As New FrmEditGroupsumcir(Grp_ID)
        If frmEditGroupsumcir.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_groupsumcir()
            Call Load_Itemclass()
        End If
    End Sub
    Private Sub tsbAddGroup_Click(sender As Object, e As EventArgs) Handles tsbAddGroup.Click
        ' An empty ID is passed for a new group; both grids reload only when the dialog returns
        ' OK.
        Dim frmEditGroupsumcir As New FrmEditGroupsumcir("")
        If frmEditGroupsumcir.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_groupsumcir()
            Call Load_Itemclass()
        End If
    End Sub
    Private Sub tsbEditGroup_Click(sender As Object, e As EventArgs) Handles tsbEditGroup.Click
        Dim listGrp As New List(Of String)
        ' Commits a checkbox edit still in progress, otherwise the last box ticked would not yet
        ' be in its cell value and would be missed.
        dgvItemclassGroup.EndEdit()
        For Each dgr As DataGridViewRow In dgvItemclassGroup.Rows
            ' Cells are added as False by the loader, so unticked rows convert to False here.
            If CBool(dgr.Cells("colIGCheck").Value) = True Then
                listGrp.Add(dgr.Cells("ColIGGrpID").Value.ToString())
            End If
        Next
        If listGrp.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาเลือกรายการที่ต้องการแก้ไข"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Dim strMessage As String
            strMessage = ""
            strMessage &= MessageLanguage.getMessage(Me.GetType, "ท่านต้องการแก้ไขข้อมูล {0} รายการ ใช่หรือไม่", listGrp.Count)
            If MessageBox.Show(strMessage, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
            Windows.Forms.DialogResult.Yes Then

                ' Opens one dialog per selected group, one after another; the result of each
                ' dialog is ignored and the grids reload once after the last one.
                For Each Grp_ID As String In listGrp
                    Dim frmEditGroupsumcir As New FrmEditGroupsumcir(Grp_ID)
                    If frmEditGroupsumcir.ShowDialog = Windows.Forms.DialogResult.OK Then

                    End If
                Next
                Call Load_groupsumcir()
                Call Load_Itemclass()
            End If
        End If
    End Sub
    Private Sub tsbDelGroup_Click(sender As Object, e As EventArgs) Handles tsbDelGroup.Click
        Dim listGrp As New List(Of String)
        Dim idGrp As String = ""
        ' Same commit of a pending checkbox edit as in the edit handler, so the selection read
        ' below is current.
        dgvItemclassGroup.EndEdit()
        For Each dgr As DataGridViewRow In dgvItemclassGroup.Rows
            If CBool(dgr.Cells("colIGCheck").Value) = True Then
                listGrp.Add(dgr.Cells("ColIGGrpID").Value.ToString())
            End If
        Next
        If listGrp.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาเลือกรายการที่ต้องการลบ"), _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Dim strMessage As String
            strMessage = ""
            strMessage &= MessageLanguage.getMessage(Me.GetType, "ท่านต้องการลบข้อมูล {0} รายการ ใช่หรือไม่", listGrp.Count)
            If MessageBox.Show(strMessage, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
            Windows.Forms.DialogResult.Yes Then
                ' Builds a comma list from the selected IDs, e.g. IDs 3 and 7 give "3, 7, ".
                For Each stritem As String In listGrp
                    idGrp = idGrp & stritem & ", "
                Next

                ' TrimEnd drops the trailing space and TrimEnd(",") the trailing comma, so "3, 7,
                ' " becomes "3, 7", which TransacDeleteGroup splits again.
                idGrp = idGrp.TrimEnd & ""
                idGrp = idGrp.TrimEnd(","c)
                ' The success message appears only on a committed transaction, but both grids
                ' reload whether or not the delete succeeded.
                If TransacDeleteGroup(idGrp) Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ลบข้อมูลสำเร็จ"))
                End If
                Call Load_groupsumcir()
                Call Load_Itemclass()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ticks or clears column 0 of every group row to match the select-all box.
    ''' </summary>
    Private Sub IGCheck_CheckedChanged(sender As Object, e As EventArgs) Handles IGCheck.CheckedChanged
        If IGCheck.Checked = True Then
            For i As Integer = 0 To dgvItemclassGroup.RowCount - 1
                dgvItemclassGroup.Rows(i).Cells(0).Value = True
            Next
        Else
            For i As Integer = 0 To dgvItemclassGroup.RowCount - 1
                dgvItemclassGroup.Rows(i).Cells(0).Value = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills the group grid and the group count label and enables edit and delete only when at
    ''' least one group row exists.
    ''' </summary>
    Sub Load_groupsumcir()
        dgvItemclassGroup.Rows.Clear()
        lblitemclassgroup.Text = "จำนวนกลุ่มทั้งหมด 0 รายการ"
        Try
            ' The inner query pairs each item class with its group, skipping class ID 0 and group
            ' ID 0, and LISTAGG joins the class names of each grpid into one comma-separated
            ' string. The outer join to lib_itemclassgrp then keeps only those grouped IDs, so a
            ' group with no member classes produces no row.
            strSQL = " select v.*,r.maxcirnum from lib_itemclassgrp r , ("
            strSQL &= " select grpid,LISTAGG(itemclassname, ', ') WITHIN GROUP (ORDER BY grpid) as itemclassgroup"
            strSQL &= " from"
            strSQL &= " (select nvl(g.grpid,0) as grpid , c.itemclassname"
            strSQL &= " from lib_itemclass c left join lib_itemclassgrp g on c.grpid = g.grpid"
            strSQL &= "  where c.itemclassid <> 0  and c.grpid <> 0"
            strSQL &= " order by g.grpid)x"
            strSQL &= " GROUP BY grpid"
            strSQL &= " ) v where v.grpid = r.grpid "
            Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
            Dim dt As DataTable = DbExecute.GetRows(strSQL)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(DbExecute.GetError())
            Else
                If dt.Rows.Count > 0 Then
                    For Each row As DataRow In dt.Rows
                        ' Columns are the unticked check box, the empty number cell filled by
                        ' RowPrePaint, the joined class names and the group ID; maxcirnum is
                        ' selected but not put into the grid.
                        dgvItemclassGroup.Rows.Add(False, "", row("itemclassgroup").ToString(), row("grpid").ToString())

                    Next
                End If
            End If

            If dgvItemclassGroup.Rows.Count > 0 Then
                tsbEditGroup.Enabled = True
                tsbDelGroup.Enabled = True
            Else
                tsbEditGroup.Enabled = False
                tsbDelGroup.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after the Try as well, so the label shows the rows actually loaded even when the
        ' query failed.
        lblitemclassgroup.Text = String.Format("จำนวนกลุ่มทั้งหมด {0} รายการ", dgvItemclassGroup.RowCount)
    End Sub
    ''' <summary>
    ''' Fills the ungrouped grid with item classes whose grpid is NULL, which includes classes
    ''' detached by TransacDeleteGroup, and enables adding a group only when such classes exist.
    ''' </summary>
    Sub Load_Itemclass()
        dgvItemClass.Rows.Clear()
        lblUngroup.Text = "จำนวนทรัพยากรที่ยังไม่จัดกลุ่มทั้งหมด 0 รายการ"
        Try
            strSQL = "select c.itemclassid, c.itemclassname, nvl(g.grpid,0) as grpid, g.maxcirnum"
            strSQL &= " from lib_itemclass c left join lib_itemclassgrp g on c.grpid = g.grpid"
            strSQL &= " where c.itemclassid <> 0 "
            strSQL &= " and c.grpid is null"
            strSQL &= " order by c.itemclassid"

            Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
            Dim dt As DataTable = DbExecute.GetRows(strSQL)
            If DbExecute.GetError <> "" Then
                MessageBox.Show(DbExecute.GetError())
            Else
                If dt.Rows.Count > 0 Then
                    For Each row As DataRow In dt.Rows
                        dgvItemClass.Rows.Add(False, "", row("itemclassname").ToString(), row("itemclassid").ToString(), row("grpid").ToString())
                    Next
                End If
            End If


            If dgvItemClass.Rows.Count > 0 Then
                tsbAddGroup.Enabled = True
            Else
                tsbAddGroup.Enabled = False
            End If
            ' Counts the rows of the query result; if an exception is thrown before this line the
            ' label keeps the zero text set above.
            lblUngroup.Text = String.Format("จำนวนทรัพยากรที่ยังไม่จัดกลุ่มทั้งหมด {0} รายการ", dt.Rows.Count)

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the groups in the comma list as one transaction and returns False on a connection or
    ''' SQL failure, after showing the error.
    ''' </summary>
    Private Function TransacDeleteGroup(ByVal strGrpID As String) As Boolean
        Dim rst As Boolean = True
        Dim Arr1 As String() = Nothing

        Arr1 = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24mmss", True).Split(" ")
        Dim grpIDs As New List(Of String)
        ' Blank entries are dropped, so "3, 7" yields the IDs "3" and "7".
        For Each strID As String In strGrpID.Split(","c)
            If strID.Trim <> "" Then grpIDs.Add(strID.Trim)
        Next
        ' Produces one bind name per ID, e.g. two IDs give ":grpid0, :grpid1"; the names must
        ' match those added by AddGrpIDParams.
        Dim inList As String = "NULL"
        For n As Integer = 0 To grpIDs.Count - 1
            If n = 0 Then inList = "" Else inList &= ", "
            inList &= ":grpid" & n
        Next
        Dim DbExec As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute
        With DbExec
            Dim orcConn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(orcConn) Then
                Dim cm As Oracle.ManagedDataAccess.Client.OracleCommand = DbExec.Conn.CreateCommand
                Dim tx As Oracle.ManagedDataAccess.Client.OracleTransaction = DbExec.Conn.BeginTransaction
                cm.Transaction = tx
                Try
                    Dim dt As DataTable

                    ' The member classes are read before the update below clears their grpid,
                    ' since afterwards this query would find none of them.
                    strSQL = " Select  itemclassid from lib_itemclass where grpid in (" & inList & ")  "
                    cm.CommandText = strSQL
                    AddGrpIDParams(cm, grpIDs)
                    dt = New DataTable
                    Dim da As Oracle.ManagedDataAccess.Client.OracleDataAdapter = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(cm)
                    da.Fill(dt)


                    ' Oracle stores an empty string as NULL, so the detached classes then match
                    ' the "grpid is null" filter of Load_Itemclass.
                    strSQL = "Update lib_itemclass set grpid='' where grpid in (" & inList & ")  "
                    cm.CommandText = strSQL
                    AddGrpIDParams(cm, grpIDs)
                    cm.ExecuteNonQuery()

                    strSQL = "delete from lib_itemclassgrp where grpid in (" & inList & ")  "
                    cm.CommandText = strSQL
                    AddGrpIDParams(cm, grpIDs)
                    cm.ExecuteNonQuery()

                    strSQL = "delete from lib_itemclassgrpoccup where grpid in (" & inList & ")  "
                    cm.CommandText = strSQL
                    AddGrpIDParams(cm, grpIDs)
                    cm.ExecuteNonQuery()

                    ' Sets maxoccup to 0 on policies of every class detached above, using the
                    ' class IDs read before the update.
                    strSQL = " Update lib_ptpolicy Set maxoccup = 0"
                    strSQL &= " where itemclassid = :itemclassid"
                    For Each row1 As DataRow In dt.Rows
                        ' Clearing drops the group ID parameters left by the earlier statements,
                        ' leaving only :itemclassid bound.
                        cm.Parameters.Clear()
                        cm.Parameters.Add(":itemclassid", row1("itemclassid").ToString())
                        cm.CommandText = strSQL
                        cm.ExecuteNonQuery()
                    Next
                    ' Nothing is committed until all statements succeed; any exception rolls all
                    ' of them back.
                    tx.Commit()

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    rst = False
                    tx.Rollback()
                Finally
                    ' Runs after both commit and rollback, so the connection opened by OpenConn is
                    ' always closed.
                    .CloseConn(orcConn)
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                rst = False
            End If
        End With
        Return rst
    End Function
    ''' <summary>
    ''' Replaces all parameters of the command with one per ID, named :grpid0 upward in list order,
    ''' matching the names built for inList in TransacDeleteGroup.
    ''' </summary>
    Private Sub AddGrpIDParams(ByVal cm As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal grpIDs As List(Of String))
        cm.Parameters.Clear()
        For n As Integer = 0 To grpIDs.Count - 1
            cm.Parameters.Add(":grpid" & n, grpIDs(n))
        Next
    End Sub
End Class
