' Maintains the Document Delivery settings, each kept in database tables through short-lived
' DbExecute objects. These settings are the active service locations, the patron types with their
' maximum deliveries and priority level, the item classes offered, the single active fee rule, and
' the service times per location and weekday. Every tab follows the same cycle: a Load_ routine
' clears its grids and refills them from a query, and each add, edit or delete runs one SQL
' statement and then calls that Load_ routine again, so the grids always show database state
' rather than local edits. The constructor loads the location grid, the service-time filter
' combos, the service-time grid and the priority list. Switching tabs reloads the selected tab.
' Every database or runtime error is shown with a four-part code built from "01", FormID, a
' section number and a step number.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
''' <summary>
''' Each handler below creates its own DbExecute, checks GetError immediately after the call, and
''' stops or returns False on a non-empty error, so no connection state is shared between
''' operations.
''' </summary>
Public Class FrmPOCirDDPolicy
    Inherits BelsaVik._inheritForm
    ''' <summary>
    ''' Shared SQL text buffer that every method overwrites before use; it holds only the statement
    ''' of the most recent call and carries no meaning between calls.
    ''' </summary>
    Private strSQL As String = ""
    Const FormID As Integer = 100

    Dim DbExecute As DbExecute
    ''' <summary>
    ''' Rows from lib_ddpriority, kept as the DataSource of the priority combo column so that the
    ''' ddlevelid values written into that column by Load_DDPTtype have matching items to display.
    ''' </summary>
    Dim dtPriority As DataTable
    Dim dtcbolocation As DataTable
    ''' <summary>
    ''' The constructor runs prepareComboServiceTime before Load_ddServiceTime because the
    ''' service-time loader exits early unless both filter combos already have a real selected
    ''' value.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.colCheckloc.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader()
        Me.coldsCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader()
        Load_DDLocation()
        prepareComboServiceTime()
        Load_ddServiceTime()
        Load_Priority()
    End Sub
    ''' <summary>
    ''' Keeps column 1 of the location grid as a running row number. Row index 0 shows 1 and index 4
    ''' shows 5. Load_DDLocation adds that cell as an empty string and this handler fills it the
    ''' first time the row is painted.
    ''' </summary>
    Private Sub datagridview_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvDDLocation.RowPrePaint
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Writing the value only when it differs avoids setting the cell on every repaint; the
        ' string comparison also covers the empty placeholder and the integer written later.
        If CStr(dgv.Rows(e.RowIndex).Cells(1).Value) <> CStr(e.RowIndex + 1) Then dgv.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Each tab is reloaded from the database when it becomes selected, so changes made in dialogs
    ''' or other tabs appear without reopening the form.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            Dim Nametab As String = Me.TabControl1.TabPages.Item(Me.TabControl1.SelectedIndex).Name
            Select Case Nametab
                Case tpDDLocation.Name
                    Call Load_DDLocation()
                Case tpDDPolicy.Name
                    ' Patron types and item classes share the policy tab, so both loaders run
                    ' together; each one clears and refills its own pair of grids.
                    Call Load_DDPTtype()
                    Call Load_DDItemClass()
                Case tpFee.Name
                    Call Load_FeeRate()
            End Select
        Catch ex As Exception
        End Try
    End Sub
#Region "ชุดแท็บตั้งค่าจุดให้บริการ"
    ''' <summary>
    ''' Lists active service locations, with status "1", other than id 0. Each grid row is the check
    ''' flag, the row-number placeholder, the name and the id. The delete button and the count label
    ''' are refreshed afterwards even when the load failed.
    ''' </summary>
    Private Sub Load_DDLocation()
        dgvDDLocation.Rows.Clear()

        Try
            Dim dt As New DataTable
            ' Inactive locations are skipped because deletion only sets ddlocationstatus to '0';
            ' the same rows are never physically removed.
            strSQL = "select * from lib_ddlocation where ddlocationid <> 0 and ddlocationstatus = :status order by ddlocationname "
            Dim lstParam As SQLParam() = _
                   {New SQLParam(":status", "1", OracleDbType.Varchar2, FormID)}

            Dim db As New DbExecute
            dt = db.GetRows(strSQL, lstParam)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With dt
                For i = 0 To dt.Rows.Count - 1
                    ' The first cell is the text "False" rather than a Boolean; the check column
                    ' and the CBool calls that read it accept either form.
                    dgvDDLocation.Rows.Add(CStr(False), _
                                         "", _
                                         .Rows(i).Item("ddlocationname").ToString, _
                                         .Rows(i).Item("ddlocationid").ToString _
                                        )
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' The delete button is disabled when nothing is listed, which also keeps tsbDelDDloc_Click
        ' from being reached with an empty grid.
        tsbDelDDloc.Enabled = dgvDDLocation.Rows.Count > 0
        lblDDLoc.Text = String.Format("จุดให้บริการทั้งหมด {0} รายการ", dgvDDLocation.Rows.Count.ToString("#,##0"))
    End Sub
    ''' <summary>
    ''' Soft-deletes one location by setting its status to '0', so Load_DDLocation and
    ''' prepareComboServiceTime no longer list it. It returns True only when DbExecute reports no
    ''' error. An exception leaves res at False.
    ''' </summary>
    Public Function DeleteDDLocation(ByVal delID As String) As Boolean
        Dim res As Boolean = False
        Try
            strSQL = "update lib_ddlocation set ddlocationstatus = '0' where ddlocationid = :ddlocationid "
            Dim lstParam As SQLParam() = _
            {New SQLParam(":ddlocationid", delID, OracleDbType.Varchar2, FormID)}
            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                res = False
            Else
                res = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Soft-deletes several locations in one UPDATE. Each id gets its own bind name, so three ids
    ''' produce "in (:id0,:id1,:id2)" with three matching parameters. The only caller checks first
    ''' that the list is not empty.
    ''' </summary>
    Public Function DeleteDDLocation(ByVal delID As List(Of String)) As Boolean
        Dim res As Boolean = False
        Try
            Dim pnames As New List(Of String)
            Dim plist As New List(Of SQLParam)
            For n As Integer = 0 To delID.Count - 1
                pnames.Add(":id" & n)
                plist.Add(New SQLParam(":id" & n, delID(n), OracleDbType.Varchar2, FormID))
            Next
            ' The joined placeholder names, not the ids themselves, go into the SQL text; the
            ' values travel only as bind parameters.
            Dim delStr As String = String.Join(",", pnames)

            strSQL = "update lib_ddlocation set ddlocationstatus = '0' where ddlocationid in (" & delStr & ")"

            Dim db As New DbExecute
            db.Execute(strSQL, plist.ToArray())
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                res = False
            Else
                res = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Opens the location editor in new-record mode with an empty id and reloads the grid only when
    ''' the dialog closes with OK.
    ''' </summary>
    Private Sub tsbAddDDLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAddDDLocation.Click
        Dim frm As New FrmAddDDLocation(OpenMode.New_Record, "")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_DDLocation()
        End If
    End Sub

    ''' <summary>
    ''' Header rows and row-header cells report index -1 and are ignored; any other double-click
    ''' opens the editor for that row's id.
    ''' </summary>
    Private Sub dgvDDLocation_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDDLocation.CellDoubleClick
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim frm As New FrmAddDDLocation(OpenMode.Edit_Record, dgvDDLocation.Rows(e.RowIndex).Cells("colDDLocationID").Value.ToString())
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_DDLocation()
        End If
    End Sub

    ''' <summary>
    ''' Uses the clicked column to choose an action. The edit column opens the editor and the delete
    ''' column asks for confirmation with the location name, then soft-deletes. Both paths reload
    ''' the grid only after success. Clicks on other columns do nothing here.
    ''' </summary>
    Private Sub dgvDDLocation_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDDLocation.CellClick
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim ddLocationid As String = ""
        ' The id is read from CurrentRow, which a cell click has already moved to the clicked row.
        ddLocationid = dgvDDLocation.CurrentRow.Cells("colDDLocationID").Value.ToString
        Dim col As String = dgvDDLocation.Columns.Item(e.ColumnIndex).Name
        If col = dgvDDLocation.Columns("ColDDEdit").Name Then
            Dim frm As New FrmAddDDLocation(OpenMode.Edit_Record, ddLocationid)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Load_DDLocation()
            End If

        ElseIf col = dgvDDLocation.Columns("ColDDDelete").Name Then
            Dim msg As String = ""
            ' getMessage comes from the inherited base form and inserts the location name into the
            ' confirmation text.
            msg = Me.getMessage("ท่านต้องการลบจุดให้บริการ ""{0}"" ใช่หรือไม่", dgvDDLocation.CurrentRow.Cells("colDDLocationName").Value.ToString)
            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If DeleteDDLocation(ddLocationid) Then
                    Call Load_DDLocation()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Collects the ids of all checked rows and soft-deletes them in one statement after a
    ''' confirmation that shows the count. With nothing checked it only shows a warning.
    ''' </summary>
    Private Sub tsbDelDDloc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelDDloc.Click
        Dim delList As New List(Of String)

        ' EndEdit commits a checkbox that is still being edited, so the last tick the user made is
        ' included in the scan below.
        dgvDDLocation.EndEdit()
        For Each row As DataGridViewRow In dgvDDLocation.Rows
            If CBool(row.Cells("colCheckloc").Value) Then
                delList.Add(row.Cells("colDDLocationID").Value.ToString)
            End If
        Next
        If delList.Count = 0 Then
            MessageBox.Show("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim delstring As String
            delstring = String.Format("ท่านต้องการลบจุดให้บริการจำนวน {0} รายการ ใช่หรือไม่", delList.Count)
            If MessageBox.Show(delstring, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If DeleteDDLocation(delList) Then
                    Call Load_DDLocation()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking anywhere in the grid flips the check cell of the current row, so rows can be
    ''' selected without hitting the checkbox itself.
    ''' </summary>
    Private Sub dgvDDLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDDLocation.Click
        If dgvDDLocation.RowCount > 0 Then
            If CBool(dgvDDLocation.CurrentRow.Cells("colCheckloc").Value) Then
                dgvDDLocation.CurrentRow.Cells("colCheckloc").Value = False
            Else
                dgvDDLocation.CurrentRow.Cells("colCheckloc").Value = True
            End If
        End If

    End Sub

#End Region

#Region "หน้าให้บริการ"
    ''' <summary>
    ''' Binds the priority combo column to lib_ddpriority ordered by ddlevelid, showing ddlevelname
    ''' and storing ddlevelid. With no rows the column keeps its previous binding.
    ''' </summary>
    Private Sub Load_Priority()

        Dim res As Boolean = True
        Try
            strSQL = " select ddlevelid, ddlevelname from lib_ddpriority order by ddlevelid asc"
            Dim db As New DbExecute
            dtPriority = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If dtPriority.Rows.Count > 0 Then
                colpriority.DataSource = dtPriority
                colpriority.DisplayMember = "ddlevelname"
                colpriority.ValueMember = "ddlevelid"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fills two grids from the patron-type table. Types already in lib_ddprivilege go to the
    ''' selected grid with their maximum deliveries and priority. The remaining active types go to
    ''' the available grid. Type 0 and inactive types are left out of both. The names come from the
    ''' English or Thai column according to the culture setting.
    ''' </summary>
    Private Sub Load_DDPTtype()
        dgvSelectedPttype.Rows.Clear()
        dgvPttype.Rows.Clear()
        '----------------load pttype in lib_ddprivilege------------------------'

        Try

            Dim dt As New DataTable
            strSQL = " select p.*,  "
            ' Aliasing both language columns to pttypename lets the ORDER BY clause and the
            ' row-reading code below use one name for either culture.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += " t.pttypenameeng as pttypename"
            Else
                strSQL += " t.pttypenamethai as pttypename"
            End If
            strSQL += " from lib_ddprivilege p, lib_pttype t"
            strSQL += " where p.pttypeid = t.pttypeid"
            strSQL += " and t.pttypestatus = 1 and p.pttypeid <> 0 order by ddlevelid asc, pttypename asc"


            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' On a query error this exits the whole routine, so the available grid and the
                ' count label are not refreshed either.
                Exit Sub
            End If
            With dt
                For i = 0 To dt.Rows.Count - 1
                    ' The fourth cell is added empty and set on the next line, because the
                    ' priority column is a combo whose value must be one of the ddlevelid values
                    ' bound by Load_Priority.
                    dgvSelectedPttype.Rows.Add( _
                                         .Rows(i).Item("pttypename").ToString, _
                                         .Rows(i).Item("Pttypeid").ToString, _
                                         .Rows(i).Item("maxdelivery").ToString, _
                                         Nothing)
                    dgvSelectedPttype.Rows(i).Cells("colpriority").Value = dt.Rows(i).Item("ddlevelid")
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        '-------------------------------------------------'

        '----------------load pttype deleted in lib_ddprivilege------------------------'


        Try

            Dim dt As New DataTable
            strSQL = "  select pttypeid, "
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += " pttypenameeng as pttypename"
            Else
                strSQL += " pttypenamethai as pttypename"
            End If

            strSQL += " from lib_pttype  where pttypestatus = 1  and pttypeid <> 0  "
            ' The NOT IN subquery makes the two grids disjoint: a type is either in
            ' lib_ddprivilege and listed as selected, or it is listed here as available.
            strSQL += " and pttypeid not in (select pttypeid from  lib_ddprivilege ) order by pttypename"

            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "3") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            With dt
                For i = 0 To dt.Rows.Count - 1
                    dgvPttype.Rows.Add( _
                                         .Rows(i).Item("pttypename").ToString, _
                                         .Rows(i).Item("pttypeid").ToString)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "4") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        '--------------------------------------------------------
        lblpttype.Text = String.Format("ประเภทสมาชิกที่ให้บริการ Document Delivery ทั้งหมด {0} รายการ", dgvSelectedPttype.Rows.Count.ToString("#,##0"))
    End Sub
    ''' <summary>
    ''' After the priority dialog closes with OK, Load_Priority runs before Load_DDPTtype so the
    ''' combo column holds the new levels before the rows that reference them are reloaded.
    ''' </summary>
    Private Sub btnSetPriority_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetPriority.Click
        Dim frm As New FrmPOCirDDSetPriority()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_Priority()
            Call Load_DDPTtype()

        End If
    End Sub
    ''' <summary>
    ''' Moves the current available type into the selected set by inserting a privilege row with
    ''' maxdelivery 0 and ddlevelid 0. The reload then moves it to the other grid.
    ''' </summary>
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        If IsNothing(dgvPttype.CurrentRow) Then Return
        ' Both sides of this test are the same check; it stops when no real row is current.
        If dgvPttype.CurrentRow.Index = -1 OrElse dgvPttype.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 6

        Try
            Dim pttypeid = dgvPttype.Rows(dgvPttype.CurrentRow.Index).Cells("Colallpttypeid").Value.ToString
            strSQL = "insert into lib_ddprivilege(pttypeid, maxdelivery, ddlevelid) values( :pttypeid , 0, 0)"
            Dim lstParam As SQLParam() = _
             {New SQLParam(":pttypeid", pttypeid.ToString, OracleDbType.Varchar2, FormID)}
            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDPTtype()

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a privilege row for every type in the available grid, one statement per row with
    ''' maxdelivery 0 and ddlevelid 0. A failing row shows its error and the loop carries on, and
    ''' the grids are reloaded once at the end whether or not any row failed.
    ''' </summary>
    Private Sub btnInAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInAll.Click
        ' A non-empty grid has a current row, so this early return happens when the available grid
        ' is empty.
        If IsNothing(dgvPttype.CurrentRow) Then Return
        If dgvPttype.CurrentRow.Index = -1 OrElse dgvPttype.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 7

        Dim strList As New List(Of String)
        Dim id As Integer
        Try
            For Each row As DataGridViewRow In dgvPttype.Rows
                id = CInt(row.Cells("Colallpttypeid").Value)
                strSQL = "insert into lib_ddprivilege(pttypeid, maxdelivery, ddlevelid) values( :pttypeid, 0, 0)"
                Dim lstParam As SQLParam() = _
                 {New SQLParam(":pttypeid", id.ToString, OracleDbType.Varchar2, FormID)}
                Dim db As New DbExecute
                db.Execute(strSQL, lstParam)

                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Call Load_DDPTtype()
    End Sub
    ''' <summary>
    ''' Removes the current selected type by deleting its privilege row. After the reload it
    ''' reappears in the available grid, because the second query in Load_DDPTtype lists types
    ''' without such a row.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        If IsNothing(dgvSelectedPttype.CurrentRow) Then Return
        If dgvSelectedPttype.CurrentRow.Index = -1 OrElse dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 8


        Try
            Dim pttypeid = dgvSelectedPttype.Rows(dgvSelectedPttype.CurrentRow.Index).Cells("Colpttypeid").Value.ToString
            strSQL = "delete from lib_ddprivilege where pttypeid = :pttypeid"
            Dim lstParam As SQLParam() = _
                    {New SQLParam(":pttypeid", pttypeid, OracleDbType.Varchar2, FormID)}
            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)
            If db.GetError <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDPTtype()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try
    End Sub
    ''' <summary>
    ''' Deletes the privilege rows of every type in the selected grid in one statement, using one
    ''' bind name per id as in the multi-id DeleteDDLocation. The grids are reloaded afterwards even
    ''' after an error.
    ''' </summary>
    Private Sub btnOutAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOutAll.Click
        If IsNothing(dgvSelectedPttype.CurrentRow) Then Return
        If dgvSelectedPttype.CurrentRow.Index = -1 OrElse dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 9


        Dim strList As New List(Of String)
        Try

            For Each row As DataGridViewRow In dgvSelectedPttype.Rows
                strList.Add(row.Cells("Colpttypeid").Value.ToString)
            Next
            Dim pnames As New List(Of String)
            Dim plist As New List(Of SQLParam)
            For n As Integer = 0 To strList.Count - 1
                pnames.Add(":id" & n)
                plist.Add(New SQLParam(":id" & n, strList(n), OracleDbType.Varchar2, FormID))
            Next
            Dim delstr = String.Join(",", pnames)
            strSQL = "delete from lib_ddprivilege where pttypeid in (" & delstr & ")"
            Dim db As New DbExecute
            db.Execute(strSQL, plist.ToArray())
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Call Load_DDPTtype()
    End Sub
    ''' <summary>
    ''' Saves a single edited cell of the selected-type grid straight to lib_ddprivilege. The
    ''' maximum-deliveries column must be numeric and the priority column stores the chosen
    ''' ddlevelid. The column is taken from CurrentCell rather than from the event arguments.
    ''' </summary>
    Private Sub dgvSelectedPttype_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSelectedPttype.CellValueChanged
        If IsNothing(dgvSelectedPttype.CurrentRow) Then Return
        If dgvSelectedPttype.CurrentRow.Index = -1 OrElse dgvSelectedPttype.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNO As Integer = 10

        Dim db As New DbExecute

        Try
            If dgvSelectedPttype.CurrentCell.ColumnIndex = colMaxItem.Index Then
                ' A non-numeric entry is rejected before any SQL runs. The cell is blanked and the
                ' old database value stays until the next reload.
                If Not IsNumeric(dgvSelectedPttype.CurrentCell.Value.ToString()) Then
                    MessageBox.Show("กรุณาระบุจำนวนจัดส่งสูงสุดเป็นตัวเลข", "", MessageBoxButtons.RetryCancel)
                    dgvSelectedPttype.CurrentCell.Value = ""
                    Exit Sub
                Else
                    ' The key of the row being saved comes from the colpttypeid cell of the
                    ' current row, which Load_DDPTtype filled from lib_ddprivilege.pttypeid.
                    strSQL = "update lib_ddprivilege set maxdelivery = :maxdelivery where pttypeid = :pttypeid"
                    Dim lstparam As SQLParam() = _
                                    {New SQLParam(":MAXDELIVERY", dgvSelectedPttype.CurrentCell.Value.ToString(), OracleDbType.Varchar2, FormID), _
                                    New SQLParam(":pttypeid", dgvSelectedPttype.Rows(dgvSelectedPttype.CurrentRow.Index).Cells("colpttypeid").Value.ToString, OracleDbType.Varchar2, FormID)}
                    db.Execute(strSQL, lstparam)
                    If db.GetError <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNO, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                End If

            ElseIf dgvSelectedPttype.CurrentCell.ColumnIndex = colpriority.Index Then
                ' The combo cell value is the ddlevelid from the priority table, because
                ' Load_Priority set that column's ValueMember to ddlevelid.
                strSQL = "Update lib_ddprivilege set ddlevelid = :ddlevelid  where pttypeid = :pttypeid"
                Dim lstParam As SQLParam() = _
                                        {New SQLParam(":ddlevelid", dgvSelectedPttype.CurrentCell.Value.ToString(), OracleDbType.Varchar2, FormID), _
                                        New SQLParam(":pttypeid", dgvSelectedPttype.Rows(dgvSelectedPttype.CurrentRow.Index).Cells("colpttypeid").Value.ToString, OracleDbType.Varchar2, FormID)}
                db.Execute(strSQL, lstParam)

                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNO, "2") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNO, "3") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

#End Region


#Region "ประเภททรัพยากร"


    ''' <summary>
    ''' Splits item classes other than 0 by their ddstatus flag. Status "0" goes to the available
    ''' grid and "1" goes to the selected grid. Rows with any other value appear in neither grid,
    ''' and the label counts only the selected ones.
    ''' </summary>
    Private Sub Load_DDItemClass()
        Dim IssueNo As Integer = 11
        dgvSelectedItemclass.Rows.Clear()
        dgvItemclass.Rows.Clear()

        Try
            Dim dt As New DataTable
            strSQL = "select itemclassid, itemclassname, ddstatus"
            strSQL += " from lib_itemclass where itemclassid <> 0"
            strSQL += " order by itemclassname"

            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With dt
                For i = 0 To dt.Rows.Count - 1
                    If .Rows(i).Item("ddstatus").ToString = "0" Then
                        dgvItemclass.Rows.Add( _
                                                 .Rows(i).Item("itemclassname").ToString, _
                                                 .Rows(i).Item("itemclassid").ToString)
                    ElseIf .Rows(i).Item("ddstatus").ToString = "1" Then
                        dgvSelectedItemclass.Rows.Add( _
                                                 .Rows(i).Item("itemclassname").ToString, _
                                                 .Rows(i).Item("itemclassid").ToString)

                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        lblItemclass.Text = String.Format("ประเภททรัพยากรที่ให้บริการ Document Delivery ทั้งหมด {0} รายการ", dgvSelectedItemclass.Rows.Count.ToString("#,##0"))
    End Sub
    ''' <summary>
    ''' Offers the current available item class by setting its ddstatus to 1. The reload then lists
    ''' it in the selected grid.
    ''' </summary>
    Private Sub btnIIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlIn.Click
        If IsNothing(dgvItemclass.CurrentRow) Then Return
        If dgvItemclass.CurrentRow.Index = -1 OrElse dgvItemclass.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 12

        Try
            Dim itemclassid = dgvItemclass.Rows(dgvItemclass.CurrentRow.Index).Cells("Colallitemclassid").Value.ToString
            strSQL = "update lib_itemclass set ddstatus = 1 where itemclassid = :itemclassid "

            Dim lstParam As SQLParam() = _
             {New SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, FormID)}

            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)


            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Sets ddstatus to 1 for every class in the available grid. Each id is first converted with
    ''' CInt, so the values placed in the IN list are plain integers. An empty list exits without
    ''' SQL, and a single id uses the bound-parameter form.
    ''' </summary>
    Private Sub btnIInAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIInAll.Click
        If IsNothing(dgvItemclass.CurrentRow) Then Return
        If dgvItemclass.CurrentRow.Index = -1 OrElse dgvItemclass.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 13
        Dim strList As New List(Of String)
        Dim cid As Integer
        Dim db As New DbExecute
        Try
            For Each row As DataGridViewRow In dgvItemclass.Rows
                cid = CInt(row.Cells("Colallitemclassid").Value)
                strList.Add(cid.ToString)
            Next
            Select Case strList.Count
                Case 0
                    Exit Sub
                Case 1
                    strSQL = "update lib_itemclass set ddstatus = 1 where itemclassid = :itemclassid "
                    ' With exactly one row, cid still holds that row's id from the loop above.
                    Dim plist As SQLParam() = {New SQLParam(":itemclassid", CStr(cid), OracleDbType.Varchar2, FormID)}
                    db.Execute(strSQL, plist)
                Case Else
                    Dim delstr = String.Join(",", strList)
                    strSQL = "update lib_itemclass set ddstatus = 1 where itemclassid in (" & delstr & ")"
                    db.Execute(strSQL)
            End Select
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDItemClass()
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Withdraws the current selected item class by setting its ddstatus back to 0, which moves it
    ''' to the available grid on reload.
    ''' </summary>
    Private Sub btnIOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIOut.Click
        If IsNothing(dgvSelectedItemclass.CurrentRow) Then Return
        If dgvSelectedItemclass.CurrentRow.Index = -1 OrElse dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 14

        Try
            Dim itemclassid = dgvSelectedItemclass.Rows(dgvSelectedItemclass.CurrentRow.Index).Cells("Colitemclassid").Value.ToString
            strSQL = "update lib_itemclass set ddstatus = 0 where itemclassid = :itemclassid "

            Dim lstParam As SQLParam() = _
             {New SQLParam(":itemclassid", itemclassid, OracleDbType.Varchar2, FormID)}

            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDItemClass()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Sets ddstatus to 0 for every class in the selected grid. A single class uses one parameter
    ''' and several use numbered bind names. The grids are reloaded only when no error is reported.
    ''' </summary>
    Private Sub btnIOutAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIOutAll.Click
        If IsNothing(dgvSelectedItemclass.CurrentRow) Then Return
        If dgvSelectedItemclass.CurrentRow.Index = -1 OrElse dgvSelectedItemclass.CurrentRow.Index = -1 Then Exit Sub

        Dim IssueNo As Integer = 15

        Dim strList As New List(Of String)
        Dim delStr As String = ""
        Dim db As New DbExecute
        Try

            For Each row As DataGridViewRow In dgvSelectedItemclass.Rows
                delStr = row.Cells("Colitemclassid").Value.ToString
                strList.Add(delStr)

            Next
            Select Case strList.Count
                Case 0
                    Exit Sub
                Case 1
                    strSQL = "update lib_itemclass set ddstatus = 0 where itemclassid = :itemclassid "
                    ' With one row, delStr still holds the only id read in the loop.
                    Dim plist As SQLParam() = {New SQLParam(":itemclassid", delStr, OracleDbType.Varchar2, FormID)}
                    db.Execute(strSQL, plist)
                Case Else
                    Dim pnames As New List(Of String)
                    Dim plist As New List(Of SQLParam)
                    For n As Integer = 0 To strList.Count - 1
                        pnames.Add(":id" & n)
                        plist.Add(New SQLParam(":id" & n, strList(n), OracleDbType.Varchar2, FormID))
                    Next
                    Dim delString As String = String.Join(",", pnames)
                    strSQL = "update lib_itemclass set ddstatus = 0 where itemclassid in (" & delString & ")"
                    db.Execute(strSQL, plist.ToArray())
            End Select
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Call Load_DDItemClass()
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "ชุดแท็บค่าบริการ"
    ''' <summary>
    ''' Selecting the no-fee option disables both amount boxes. Their text is cleared by the other
    ''' two handlers, which fire when their own buttons become unchecked.
    ''' </summary>
    Private Sub rbtFeeNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFeeNone.CheckedChanged
        If rbtFeeNone.Checked Then
            txtBPerItem.Enabled = False
            txtBPertime.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The per-item amount box is usable only while its option is selected; leaving the option
    ''' clears the amount so a stale value is not shown.
    ''' </summary>
    Private Sub rbtPerItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPerItem.CheckedChanged
        If rbtPerItem.Checked Then
            txtBPerItem.Enabled = True

        Else
            txtBPerItem.Enabled = False
            txtBPerItem.Text = ""
        End If
    End Sub

    Private Sub rbtPerTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPerTime.CheckedChanged
        If rbtPerTime.Checked Then
            txtBPertime.Enabled = True

        Else
            txtBPertime.Enabled = False
            txtBPertime.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows a success message and reloads the fee tab only when UpdateFeerate returns True; on
    ''' failure UpdateFeerate has already shown its own message.
    ''' </summary>
    Private Sub btnSaveDDFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDDFee.Click
        If UpdateFeerate() Then
            MessageBox.Show("บันทึกข้อมูลสำเร็จ")
            Call Load_FeeRate()
        End If

    End Sub
    ''' <summary>
    ''' Filters keystrokes in both amount boxes. Control characters 0 to 31, comma, period, digits 0
    ''' to 9 and code 127 pass through. Every other key is marked handled and never reaches the box.
    ''' </summary>
    Private Sub txtBPertime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBPertime.KeyPress, txtBPerItem.KeyPress
        Dim asciicode As Integer = Asc(e.KeyChar)
        If (asciicode >= 0 And asciicode <= 31) Then Exit Sub
        If (asciicode = 44) Then Exit Sub ',
        If (asciicode = 46) Then Exit Sub '.
        If (asciicode >= 48 And asciicode <= 57) Then Exit Sub ' Numbers 
        If (asciicode = 127) Then Exit Sub 'Del

        e.Handled = True
    End Sub
    ''' <summary>
    ''' Reads the active fee rules and reflects the first one in the radio buttons. Type 0 means no
    ''' fee, 1 means per item and 2 means per time, and the rate goes into the matching box. With no
    ''' active row the no-fee option is selected. Any other type id changes nothing.
    ''' </summary>
    Private Sub Load_FeeRate()
        Const IssueNo As Integer = 16
        Try

            strSQL = "select ddcosttypeid, ddcosttype, ddcosttyperate from lib_ddcosttype where ddcosttypeactive = 1"
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf dt.Rows.Count = 0 Then
                rbtFeeNone.Checked = True
            ElseIf dt.Rows.Count > 0 Then
                Select Case dt.Rows(0).Item("ddcosttypeid").ToString
                    Case "0"
                        rbtFeeNone.Checked = True
                    Case "1"
                        ' Checking the radio button fires its CheckedChanged handler, which
                        ' enables the box before the rate is written into it.
                        rbtPerItem.Checked = True
                        txtBPerItem.Text = dt.Rows(0).Item("ddcosttyperate").ToString
                    Case "2"
                        rbtPerTime.Checked = True
                        txtBPertime.Text = dt.Rows(0).Item("ddcosttyperate").ToString
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


    ''' <summary>
    ''' Validates the selected fee option and makes it the only active rule. Type 1 or 2 needs a
    ''' rate above 0 and type 0 uses a rate of 0. It returns False on a validation message, on an
    ''' exception, or when the second UPDATE changes no rows.
    ''' </summary>
    Public Function UpdateFeerate() As Boolean
        Dim rate As Integer = 0
        Dim feetypeid As Integer = 0
        Const IssueNo As Integer = 17

        Try

            If rbtPerItem.Checked Then
                feetypeid = 1
                If txtBPerItem.Text.Trim = "" Then
                    MessageBox.Show("กรุณาระบุค่าบริการ")
                    txtBPerItem.Select()
                    Return False
                End If
                ' CInt converts through a number and rounds, so "12.5" becomes 12. Text it cannot
                ' convert, such as "1.2.3", throws, and the Catch below reports it and returns
                ' False.
                rate = CInt(txtBPerItem.Text.Trim)
                If rate <= 0 Then
                    MessageBox.Show("กรุณาระบุค่าบริการมากกว่า 0")
                    txtBPerItem.Select()
                    Return False
                End If
            ElseIf rbtPerTime.Checked Then
                feetypeid = 2
                If txtBPertime.Text.Trim = "" Then
                    MessageBox.Show("กรุณาระบุค่าบริการ")
                    txtBPertime.Select()
                    Return False
                End If
                rate = CInt(txtBPertime.Text.Trim)
                If rate <= 0 Then
                    MessageBox.Show("กรุณาระบุค่าบริการมากกว่า 0")
                    txtBPertime.Select()
                    Return False
                End If
            ElseIf rbtFeeNone.Checked Then
                feetypeid = 0
                rate = 0
            End If

            ' All rows are set inactive first, so after the targeted update only the rows of the
            ' chosen ddcosttypeid have ddcosttypeactive = 1, and Load_FeeRate reads back that
            ' rule.
            strSQL = "update lib_ddcosttype set ddcosttypeactive = 0"
            Dim db As New DbExecute
            db.Execute(strSQL)
            strSQL = "update lib_ddcosttype set ddcosttyperate = :rate, ddcosttypeactive= 1 where ddcosttypeid = :typeid"

            Dim lstParam As SQLParam() = _
             {New SQLParam(":rate", CStr(rate), OracleDbType.Varchar2, FormID), _
             New SQLParam(":typeid", CStr(feetypeid), OracleDbType.Varchar2, FormID)}

            ' Execute returns the affected row count. A count of 0 means no lib_ddcosttype row has
            ' the chosen id, so the save is reported as failed.
            Dim i As Integer = db.Execute(strSQL, lstParam)

            If i = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, IssueNo, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

#End Region
#Region "จัดส่งหนังสือ"
    ''' <summary>
    ''' A change of the status combo reloads the location grid.
    ''' </summary>
    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        Call Load_DDLocation()
    End Sub



    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmDDSD("1")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the service-date dialog with an empty argument and reloads the service-time grid when
    ''' it returns OK.
    ''' </summary>
    Private Sub tsbAddDsRule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAddDsRule.Click
        Dim frm As New FrmDDSD("")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Load_ddServiceTime()
        End If
    End Sub

    ''' <summary>
    ''' Both filter combos share one routine, so a change of weekday applies the location filter as
    ''' well.
    ''' </summary>
    Private Sub cbodayofweek_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbodayofweek.SelectedIndexChanged
        Call cbolocation_SelectedIndexChanged(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Filters the service-time grid on the client by hiding rows without querying again. The value
    ''' "00" in either combo means all. Both combos at "00" show every row, one at "00" filters on
    ''' the other, and two real values must both match. For example, location "00" with day "1"
    ''' shows only rows whose day cell is "1".
    ''' </summary>
    Private Sub cbolocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbolocation.SelectedIndexChanged
        If dgvDstimes.CurrentRow IsNot Nothing Then
        End If
        ' While a combo is being bound, SelectedValue can still be the DataRowView row object
        ' instead of the ValueMember value; its ToString is that type name, so filtering waits
        ' until the real value is available.
        If cbolocation.ComboBox.SelectedValue.ToString = "System.Data.DataRowView" Then
            Exit Sub
        End If
        If cbodayofweek.ComboBox.SelectedValue.ToString = "System.Data.DataRowView" Then
            Exit Sub
        End If
        ' "00" is the value of the added all entries; it is distinct from "0", which stands for
        ' Sunday.
        If cbolocation.ComboBox.SelectedValue.ToString = "00" And cbodayofweek.ComboBox.SelectedValue.ToString = "00" Then
            For Each row As DataGridViewRow In dgvDstimes.Rows
                '    ไม่ซ่อน
                row.Visible = True
            Next
        ElseIf cbodayofweek.ComboBox.SelectedValue.ToString = "00" Then
            For Each row As DataGridViewRow In dgvDstimes.Rows
                If row.Cells("coldsddlocationid").Value.ToString = cbolocation.ComboBox.SelectedValue.ToString Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        ElseIf cbolocation.ComboBox.SelectedValue.ToString = "00" Then
            For Each row As DataGridViewRow In dgvDstimes.Rows
                If row.Cells("coldsdayofweek").Value.ToString = cbodayofweek.ComboBox.SelectedValue.ToString Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        Else
            For Each row As DataGridViewRow In dgvDstimes.Rows
                If row.Cells("coldsddlocationid").Value.ToString = cbolocation.ComboBox.SelectedValue.ToString And row.Cells("coldsdayofweek").Value.ToString = cbodayofweek.ComboBox.SelectedValue.ToString Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Handles the edit and delete columns of the service-time grid. Edit passes the location id,
    ''' the weekday and the list of times to FrmDDSDTimes. Delete removes all times for that
    ''' location and weekday. Either action reloads the grid when it succeeds.
    ''' </summary>
    Private Sub dgvDstimes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDstimes.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Try
            Dim col As String = dgvDstimes.Columns.Item(e.ColumnIndex).Name
            If col = dgvDstimes.Columns("coledittime").Name Then
                ' Turns the displayed list back into separate times: "08:30, 13:00" loses its
                ' spaces to become "08:30,13:00" and then splits into "08:30" and "13:00".
                Dim tlist As List(Of String) = Replace(dgvDstimes.CurrentRow.Cells("coldstimes").Value.ToString, " ", "").Split(","c).ToList()
                Dim frm As New FrmDDSDTimes(OpenMode.Edit_Record, dgvDstimes.CurrentRow.Cells("coldsddlocationid").Value.ToString, dgvDstimes.CurrentRow.Cells("coldsdayofweek").Value.ToString, tlist)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call Load_ddServiceTime()
                End If
            ElseIf col = dgvDstimes.Columns("colDeltime").Name Then
                If DeleteDDServiceTime(dgvDstimes.CurrentRow.Cells("coldsddlocationid").Value.ToString, dgvDstimes.CurrentRow.Cells("coldsdayofweek").Value.ToString) Then
                    Call Load_ddServiceTime()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 17, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the checked service-time rows, asks once with that count, then deletes each checked
    ''' location and weekday pair separately. Individual failures are shown by DeleteDDServiceTime,
    ''' and the grid is reloaded once after the loop.
    ''' </summary>
    Private Sub tsbDelDDTimes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelDDTimes.Click
        Dim delList As New List(Of String)
        Dim chkckcount As Integer = 0
        ' EndEdit commits a pending checkbox change so it is counted.
        dgvDstimes.EndEdit()
        Try
            For Each row As DataGridViewRow In dgvDstimes.Rows
                If CBool(row.Cells("coldsCheck").Value) Then
                    chkckcount = chkckcount + 1
                End If
            Next
            If chkckcount = 0 Then
                MessageBox.Show("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim delstring As String
                delstring = String.Format("ท่านต้องการลบจุดให้บริการจำนวน {0} รายการ ใช่หรือไม่", chkckcount)
                If MessageBox.Show(delstring, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each row As DataGridViewRow In dgvDstimes.Rows
                        If CBool(row.Cells("coldsCheck").Value) Then
                            If DeleteDDServiceTime(row.Cells("coldsddlocationid").Value.ToString, row.Cells("coldsdayofweek").Value.ToString) Then
                            End If
                        End If
                    Next
                    Call Load_ddServiceTime()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 19, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the service-time grid with one row per location and weekday, showing the translated
    ''' day name and the times joined in time order. The combo filter is then reapplied, because the
    ''' query itself returns every pair.
    ''' </summary>
    Private Sub Load_ddServiceTime()
        dgvDstimes.Rows.Clear()
        Dim dname As String()
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            dname = New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Else
            dname = New String() {"วันอาทิตย์", "วันจันทร์", "วันอังคาร", "วันพุธ", "วันพฤหัสบดี", "วันศุกร์", "วันเสาร์"}
        End If


        ' The loader needs both filter combos bound, which is why the constructor calls
        ' prepareComboServiceTime first.
        If cbolocation.ComboBox.SelectedValue.ToString = "System.Data.DataRowView" Then
            Exit Sub
        End If
        If cbodayofweek.ComboBox.SelectedValue.ToString = "System.Data.DataRowView" Then
            Exit Sub
        End If
        Try
            Dim dt As DataTable
            Dim cliblid As String = cbolocation.ComboBox.SelectedValue.ToString
            Dim cdsday As String = cbodayofweek.ComboBox.SelectedValue.ToString

            strSQL = "select j.ddlocationname,v.* from ("
            ' ddstime is read as four characters, hours then minutes, so "0830" is shown as
            ' "08:30". LISTAGG joins a group's times with ", " in ddstime order, giving for
            ' example "08:30, 13:00".
            strSQL += " select ddlocationid, DDSDAYOFWEEK, LISTAGG(substr(ddstime,1,2)||':'|| substr(ddstime,3,2) ,', ')"
            strSQL += "  within group (order by ddstime) as times"
            strSQL += "  from lib_ddservicedate"
            strSQL += " group by ddlocationid,ddsdayofweek) v"
            ' The left join keeps time rows whose location has no matching lib_ddlocation row;
            ' their name cell is then empty.
            strSQL += " left join lib_ddlocation j on v.ddlocationid = j.ddlocationid"

            Dim db As New DbExecute
            dt = db.GetRows(strSQL)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 20, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With dt
                For i = 0 To dt.Rows.Count - 1
                    ' ddsdayofweek indexes dname, so 0 gives Sunday and 6 gives Saturday; the same
                    ' codes are used by the weekday combo.
                    Dim dwsday As String = dt.Rows(i).Item("ddsdayofweek").ToString
                    ' The cells are, in order, the check flag as the text "False", the location
                    ' name, the day name, the times, the weekday code, two empty cells, an empty
                    ' string and the location id. The filter and delete code read the weekday code
                    ' and the location id by column name.
                    dgvDstimes.Rows.Add(CStr(False), _
                                              .Rows(i).Item("ddlocationname").ToString, _
                                               dname(CInt(dwsday)), _
                                               .Rows(i).Item("times").ToString, _
                                               .Rows(i).Item("ddsdayofweek").ToString, _
                                               Nothing, _
                                               Nothing, _
                                               "", _
                                               .Rows(i).Item("ddlocationid").ToString _
                                              )
                Next
            End With
            ' Rows are added unfiltered, so the current combo selections are applied again after
            ' every reload.
            Call cbolocation_SelectedIndexChanged(Nothing, New System.EventArgs)
            If dgvDstimes.RowCount > 0 Then
                tsbDelDDTimes.Enabled = True
            Else
                tsbDelDDTimes.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 20, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Fills the two filter combos of the service-time tab, each with an added all entry whose
    ''' value is "00". The location list has the active locations and the weekday list has codes 0
    ''' to 6, Sunday first. Both get a selection so the service-time loader and the filter can run.
    ''' </summary>
    Private Sub prepareComboServiceTime()
        Try
            '-------ComboboxLocation--------------
            Dim dt As New DataTable
            ' to_char makes the location ids strings, so they can be compared as text with "00"
            ' and with the id cells of the grid.
            strSQL = "select to_char(ddlocationid) ddlocationid, ddlocationname from lib_ddlocation where ddlocationid <> 0 and ddlocationstatus = :status order by ddlocationname"
            Dim lstParam As SQLParam() = _
                   {New SQLParam(":status", CStr(1), OracleDbType.Varchar2, FormID)}

            Dim db As New DbExecute
            dt = db.GetRows(strSQL, lstParam)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 21, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim dr As DataRow = dt.NewRow()
            dr("DDLOCATIONID") = "00"
            dr("DDLOCATIONNAME") = "ทั้งหมด"
            ' Inserting the all row at position 0 and selecting index 0 starts the location filter
            ' at all.
            dt.Rows.InsertAt(dr, 0)
            cbolocation.ComboBox.DataSource = dt
            cbolocation.ComboBox.DisplayMember = "DDLOCATIONNAME"
            cbolocation.ComboBox.ValueMember = "DDLOCATIONID"
            cbolocation.ComboBox.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 21, "2") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        '-------ComboboxListDayofWeek--------------

        Dim dtlst As New DataTable
        ' A local table gives the weekday combo id and name columns; its ids match the
        ' ddsdayofweek codes used by Load_ddServiceTime.
        dtlst.Columns.Add("id")
        dtlst.Columns.Add("name")
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            dtlst.Rows.Add("00", "All")
            dtlst.Rows.Add("0", "Sunday")
            dtlst.Rows.Add("1", "Monday")
            dtlst.Rows.Add("2", "Tuesday")
            dtlst.Rows.Add("3", "Wednesday")
            dtlst.Rows.Add("4", "Thursday")
            dtlst.Rows.Add("5", "Friday")
            dtlst.Rows.Add("6", "Saturday")
        Else
            dtlst.Rows.Add("00", "ทั้งหมด")
            dtlst.Rows.Add("0", "วันอาทิตย์")
            dtlst.Rows.Add("1", "วันจันทร์")
            dtlst.Rows.Add("2", "วันอังคาร")
            dtlst.Rows.Add("3", "วันพุธ")
            dtlst.Rows.Add("4", "วันพฤหัสบดี")
            dtlst.Rows.Add("5", "วันศุกร์")
            dtlst.Rows.Add("6", "วันเสาร์")
        End If

        cbodayofweek.ComboBox.DataSource = dtlst
        cbodayofweek.ComboBox.DisplayMember = "name"
        cbodayofweek.ComboBox.ValueMember = "id"
        ' Selecting "00" starts the weekday filter at all.
        cbodayofweek.ComboBox.SelectedValue = "00"



    End Sub

    ''' <summary>
    ''' Deletes every service-time row for one location and weekday pair. This is the same grouping
    ''' that Load_ddServiceTime shows as one grid row. It returns True only when DbExecute reports
    ''' no error.
    ''' </summary>
    Public Function DeleteDDServiceTime(ByVal ddlocationid As String, ByVal ddsdayofweek As String) As Boolean
        Dim res As Boolean = False
        Try
            strSQL = "delete from lib_ddservicedate where ddlocationid =:ddlocationid and ddsdayofweek = :ddsdayofweek"

            Dim lstParam As SQLParam() = {New SQLParam(":ddlocationid", ddlocationid, OracleDbType.Varchar2, FormID), _
                                          New SQLParam(":ddsdayofweek", ddsdayofweek, OracleDbType.Varchar2, FormID)}
            Dim db As New DbExecute
            db.Execute(strSQL, lstParam)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 22, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                res = False
            Else
                res = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 22, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return res
    End Function
#End Region

End Class
