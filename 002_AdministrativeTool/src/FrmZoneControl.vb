' Shows the zones of the chosen location in a grid and lets the user add, edit, view the clients
' of, and delete zones. Choosing a location reloads dtZone and rebinds the grid to it. deleteZone
' later reads dtZone to spot system-default zones. Add, edit and a successful delete each rerun
' that reload by calling the combo handler directly. Deleting sets vtczonestatus to 0, and the
' listing query shows only status 1.
Imports BelsaVik.Database

Public NotInheritable Class FrmZoneControl

    Const formID As Integer = 10

    Dim dtZone As DataTable = Nothing
    ''' <summary>
    ''' A transparent 16x16 image that RowPostPaint puts in the delete cell of rows that cannot be
    ''' deleted, hiding the delete icon there.
    ''' </summary>
    Dim imgblank As Image = BelsaVik.BlankImageColumn.getTransparentImage(16, 16)

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Map Checkbox header
        Me.ColChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader()

        ' Each DataPropertyName must match a column name selected in
        ' cmbLocation_SelectedIndexChanged, or that grid column stays empty.
        ColName.DataPropertyName = "vtczonename"
        ColDesc.DataPropertyName = "vtczonedescription"
        ' vtccheckdel "0" marks a system-default zone that deleteZone refuses to remove. Only "1"
        ' enables the delete cell.
        ColRemove.DataPropertyName = "vtccheckdel"

        ColLocation.DataPropertyName = "locationnamethai"
        ColLID.DataPropertyName = "locationid"

        ColZID.DataPropertyName = "vtczoneid"

        ' Runs after the column mapping, because binding the combo selects its first item and that
        ' selection loads the grid.
        Call loadLocation()

    End Sub

    Private Sub loadLocation()
        ' Builds one display column from the initial and the Thai name, joined with ||. Only
        ' active locations are listed, ordered by initial without regard to case.
        Dim query As String = "select locationid, locationinitial||' - '||locationnamethai locationname "

        query &= "from lib_location where locationstatus=1 order by lower(locationinitial) "

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(query)

        ' The synthetic row with id "0" means all locations. The combo handler drops the location
        ' filter for it, and btnAdd passes it on as the location id.
        Dim dr As DataRow = dt.NewRow
        dr("locationid") = "0"
        dr("locationname") = "All - ทั้งหมด"
        dt.Rows.InsertAt(dr, 0)

        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dt
    End Sub

    ''' <summary>
    ''' ลบรายการโซนพื้นที่
    ''' </summary>
    ''' <param name="zids">ค่าไอดีโซนพื้นที่</param>
    ''' <remarks>zids:vtczoneid, value:vtczonename</remarks>
    Private Function deleteZone(zids As List(Of KeyValuePair(Of String, String))) As Boolean
        ' Sorts each requested zone into one of three groups: default (blocked), in use (blocked),
        ' or deletable. It reports the blocked ones, removes them from the caller's list itself,
        ' then sets the status of the rest to 0. Returns True only if at least one zone was
        ' updated, so callers refresh only then.
        Dim deleted As Boolean = False
        Dim db As New DbExecute
        Dim query As String = ""
        Dim check As Integer = 0

        Dim arrDefault As New List(Of String)
        Dim arrInuse As New List(Of String)
        Dim arrDefaultID As New List(Of String)
        Dim arrInuseID As New List(Of String)

        ' ตรวจสอบห้ามลบ
        For Each dk In zids
            Dim d = dk
            ' The default check reads the grid's loaded data, not the database. A zone missing
            ' from dtZone goes straight to the in-use query.
            If dtZone.AsEnumerable.Any(Function(r) r("vtccheckdel").ToString = "0" AndAlso r("vtczoneid").ToString = d.Key) Then
                arrDefault.Add(d.Value)
                arrDefaultID.Add(d.Key)
            Else
                ' Counts active virtual clients in the zone whose client's newest open session
                ' (highest useronlineid with no logoff date) still exists. That is, a machine in
                ' the zone is still logged on.
                query = "select count(vtcid) "
                query &= "from lib_virtualclient a join lib_client b on a.clientid=b.clientid join "
                query &= "(select ipaddress, clientid from lib_useronline a, "
                query &= "(select max(useronlineid) useronlineid from lib_useronline "
                query &= "where logoffdate Is null group by clientid) b where a.useronlineid=b.useronlineid) c "
                query &= "on a.clientid=c.clientid "
                query &= "where vtcstatus=1 and vtczoneid=:vtczoneid	"
                check = db.ExecuteScalar(query, New SQLParam(":vtczoneid", d.Key))
                If check > 0 Then
                    arrInuse.Add(d.Value)
                    arrInuseID.Add(d.Key)
                End If
            End If
        Next

        If arrDefault.Count > 0 OrElse arrInuse.Count > 0 Then
            Dim msg As String = "โซนพื้นที่ที่ไม่สามารถลบได้ "
            If arrDefault.Count > 0 Then
                msg &= vbNewLine & "ค่าตั้งต้นของระบบ :"
                msg &= vbNewLine & "    - " & String.Join(vbNewLine & "    - ", arrDefault.ToArray)
            End If
            If arrInuse.Count > 0 Then
                msg &= vbNewLine & "มีเครื่องที่ยังเปิดใช้งานอยู่ในพื้นที่ :"
                msg &= vbNewLine & "    - " & String.Join(vbNewLine & "    - ", arrInuse.ToArray)
            End If
            ' Example: 5 requested, 1 default and 2 in use gives "2 of 5".
            msg &= vbNewLine & "สามารถลบได้ " & zids.Count - arrDefault.Count - arrInuse.Count & " จาก " & zids.Count & " รายการ"
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' ตัดรายการออกจากชุดลบ
            For Each dv In arrDefaultID
                Dim v = dv
                ' Entries are matched by zone id, so only the blocked zones leave the set.
                zids.RemoveAll(Function(o) o.Key = v)
            Next
            For Each dv In arrInuseID
                Dim v = dv
                zids.RemoveAll(Function(o) o.Key = v)
            Next
        End If

        ' If every requested zone was blocked, nothing is updated, no success message appears, and
        ' the result stays False.
        If zids.Count > 0 Then
            For Each dk As KeyValuePair(Of String, String) In zids
                query = "update lib_vtczone set vtczonestatus=0 "
                query &= "where vtczoneid=:vtczoneid "
                db.Execute(query, New SQLParam(":vtczoneid", dk.Key))
            Next
            MessageBox.Show("ลบรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            deleted = True
        End If

        Return deleted
    End Function

    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        Dim db As New DbExecute
        Dim query As String = "select vtczoneid, vtczonename, vtccheckdel, vtczonedescription, locationnamethai, a.locationid "
        ' Zone id 0 is left out of every listing. Ordering by vtccheckdel puts default zones (0)
        ' first.
        query &= "from lib_vtczone a, lib_location b where a.locationid=b.locationid and vtczonestatus=1 and vtczoneid<>0 "

        ' "0" is the all-locations row inserted by loadLocation.
        If CStr(cmbLocation.SelectedValue) = "0" Then
            query &= "order by vtccheckdel, lower(vtczonename), lower(locationnamethai)"
            dtZone = db.GetRows(query)
        Else
            query &= "and a.locationid=:locationid "
            query &= "order by vtccheckdel, lower(vtczonename), lower(locationnamethai)"
            dtZone = db.GetRows(query, New SQLParam(":locationid", CStr(cmbLocation.SelectedValue)))
        End If

        dgvZone.DataSource = dtZone
    End Sub

    Private Sub dgvZone_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvZone.RowPostPaint
        ' Runs on every repaint of a row, so default rows keep the blank image even after the grid
        ' is rebound.
        If CStr(dgvZone.Rows(e.RowIndex).Cells(ColRemove.Name).Value) = "0" Then
            dgvZone.Rows(e.RowIndex).Cells(ColDel.Name).Value = imgblank
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Passes an empty zone id, where the edit path passes the row's zone id. The location may
        ' be "0" when All is selected.
        Dim frm As New FrmZoneDetail(CStr(cmbLocation.SelectedValue), "")
        If frm.ShowDialog = DialogResult.OK Then
            cmbLocation_SelectedIndexChanged(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' The query is lazy: each Count and the ToList call re-enumerate the grid. An unset
        ' checkbox value converts to False through CBool, so that row is skipped.
        Dim arr = From r As DataGridViewRow In dgvZone.Rows _
                 Where CBool(r.Cells(ColChk.Name).Value) _
                 Select New KeyValuePair(Of String, String)(CStr(r.Cells(ColZID.Name).Value), CStr(r.Cells(ColName.Name).Value))
        ' A LINQ query is never Nothing. The Count test is what detects an empty selection.
        If arr Is Nothing OrElse arr.Count = 0 Then
            MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If MessageBox.Show(String.Format("คุณต้องการลบ {0} รายการ ใช่หรือไม่", arr.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If deleteZone(arr.ToList) Then
                    cmbLocation_SelectedIndexChanged(Nothing, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

    Private Sub dgvZone_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvZone.CellDoubleClick
        ' A double-click on any cell acts like a click in the edit column of the same row.
        dgvZone_CellClick(sender, New DataGridViewCellEventArgs(ColEdit.Index, e.RowIndex))
    End Sub

    Private Sub dgvZone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvZone.CellClick
        ' A click on the column header row or the row header gives -1 and is ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub

        Dim row As DataGridViewRow = dgvZone.Rows(e.RowIndex)
        Select Case dgvZone.Columns(e.ColumnIndex).Name
            Case ColView.Name
                Dim frm As New FrmZoneClient(CStr(row.Cells(ColZID.Name).Value))
                frm.ShowDialog()
            Case ColEdit.Name
                Dim frm As New FrmZoneDetail(CStr(row.Cells(ColLID.Name).Value), CStr(row.Cells(ColZID.Name).Value))
                If frm.ShowDialog = DialogResult.OK Then
                    cmbLocation_SelectedIndexChanged(Nothing, EventArgs.Empty)
                End If
            Case ColDel.Name
                ' Clicks on the delete cell of a default row do nothing. The in-use check still
                ' runs inside deleteZone.
                If CStr(row.Cells(ColRemove.Name).Value) = "1" Then
                    Dim arg As New KeyValuePair(Of String, String)(CStr(row.Cells(ColZID.Name).Value), CStr(row.Cells(ColName.Name).Value))
                    If MessageBox.Show(String.Format("คุณต้องการลบ {0} ใช่หรือไม่", CStr(row.Cells(ColName.Name).Value)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Wraps the single zone in a list, so it gets the same checks and messages
                        ' as a bulk delete.
                        If deleteZone(New KeyValuePair(Of String, String)() {arg}.ToList) Then
                            cmbLocation_SelectedIndexChanged(Nothing, EventArgs.Empty)
                        End If
                    End If
                End If
        End Select
    End Sub

End Class
