' Drives the location and delivery-point tabs of the form: the served-branch grid DgvNlocation is
' filled from NDDLOCATION, the point grid DgvPoint from NDDPOINT, and the per-branch link grid
' DgvPointlink from the link table. Click handlers write changes through cirfunc and then call
' RePageLocaion or RePagePoint, which refetch the tables before the grids are refilled. Form-level
' fields such as _LOCATIONID and _POINTID are scratch values that each fill loop overwrites row by
' row. GetPointlink collapses link rows into one grid row per point and, for type "2" points,
' merges the times of each weekday.
Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm

    ''' <summary>
    ''' Clears the grid first so that repeated refreshes do not stack up duplicate rows. When no
    ''' branch is served, the grid is left empty.
    ''' </summary>
    Private Sub NlocationPage()
        DgvNlocation.Rows.Clear()
        If NDDLOCATION Is Nothing OrElse NDDLOCATION.Rows.Count = 0 Then
            Exit Sub
        End If
        For Each rows As DataRow In NDDLOCATION.Rows
            _LOCATIONID = rows.Item("LOCATIONID").ToString
            _LOCATIONNAMETHAI = rows.Item("LOCATIONNAMETHAI").ToString
            ' Shipping cost is shown with thousands separators and two decimals, so 1234.5 becomes
            ' "1,234.50".
            _SHIPPINGCOST = Format(CDec(rows.Item("SHIPPINGCOST")), "#,##0.00")
            _MAINLIBFLAG = rows.Item("MAINLIBFLAG").ToString
            ' Flags are stored as text, and only "1" counts as on. Any other value, including
            ' empty, counts as off. The main-branch flag is shown as an icon instead of a
            ' checkbox.
            If _MAINLIBFLAG = "1" Then
                _CKMAINLIBFLAG = New System.Drawing.Bitmap(My.Resources.favorites16)
            Else
                _CKMAINLIBFLAG = New System.Drawing.Bitmap(My.Resources.ReferenceNo)
            End If
            _HOMEDELFLAG = rows.Item("HOMEDELFLAG").ToString
            If _HOMEDELFLAG = "1" Then
                _CKHOMEDELFLAG = True
            Else
                _CKHOMEDELFLAG = False
            End If
            _POINTDELFLAG = rows.Item("POINTDELFLAG").ToString
            If _POINTDELFLAG = "1" Then
                _CKPOINTDELFLAG = True
            Else
                _CKPOINTDELFLAG = False
            End If
            _FILEDELFLAG = rows.Item("FILEDELFLAG").ToString
            If _FILEDELFLAG = "1" Then
                _CKFILEDELFLAG = True
            Else
                _CKFILEDELFLAG = False
            End If
            _DuedateFLAG = rows.Item("duedateflag").ToString
            If _DuedateFLAG = "1" Then
                _CKDuedateFLAG = rows.Item("Mduedate").ToString
            Else
                _CKDuedateFLAG = rows.Item("Mduedate").ToString
            End If
            ' The argument order has to match the grid's column order, and DgvNlocation_CellClick
            ' relies on this through hard-coded indexes: 5 is home, 7 is point, 9 is file, 13 is
            ' edit. Each raw "1"/"0" flag is kept next to its display value, so handlers can read
            ' it.
            DgvNlocation.Rows.Add(_LOCATIONID, _MAINLIBFLAG, _CKMAINLIBFLAG, _LOCATIONNAMETHAI, _HOMEDELFLAG, _CKHOMEDELFLAG, _POINTDELFLAG, _CKPOINTDELFLAG, _FILEDELFLAG, _CKFILEDELFLAG, _SHIPPINGCOST, _DuedateFLAG, _CKDuedateFLAG, imgEdit)
        Next
    End Sub
    ''' <summary>
    ''' NlocationPage and LocationPage read the tables fetched here, so the Get calls have to run
    ''' before them.
    ''' </summary>
    Private Sub RePageLocaion()
        GetNDDLOCATION()
        GetLOCATION()
        DeliveryStatus()
        LocationPage()
        NlocationPage()
    End Sub
    Private Sub CountLocation()
        Dim _LOCATIONNAMETHAI As String = ""
        Dim _countLocation As Integer = 0
        ' The count is found by walking the rows. The result equals NDDLOCATION.Rows.Count.
        For Each rows As DataRow In NDDLOCATION.Rows
            _countLocation += 1
        Next
        Loclb.Text = String.Format("สาขาห้องสมุดที่ให้บริการ ทั้งหมด  {0} รายการ", _countLocation.ToString("#,##0"))
    End Sub
    ''' <summary>
    ''' Adds the branch selected in the all-branches grid to the served list, then reloads the
    ''' location tab.
    ''' </summary>
    Private Sub btnLocIn_Click(sender As Object, e As EventArgs) Handles btnLocIn.Click
        Try
            Dim _Count As Integer = 0
            Dim _Index As Integer = DgvLocation.CurrentRow.Index
            If _Index = -1 Then Exit Sub
            ' _Count is 1 only when the served list is empty, so only the first branch added gets
            ' 1. Every later branch gets 0.
            If NDDLOCATION Is Nothing OrElse NDDLOCATION.Rows.Count = 0 Then
                _Count = 1
            Else
                _Count = 0
            End If
            ' The tab is reloaded only when the insert reports success. Otherwise the grids keep
            ' their current rows.
            Dim up As Boolean = (cirfunc.InsertNDDLOCATION(DgvLocation.Rows(_Index).Cells(ColLocID.Name).Value.ToString, _Count))
            If up Then
                RePageLocaion()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnLocOut_Click(sender As Object, e As EventArgs) Handles btnLocOut.Click
        'กรณีจะลบสาขาหลัก จะต้องเลือกว่าจะเปลี่ยนสาขาหลักไปอยู่ที่สาขาไหน
        Try
            ' When CurrentRow is Nothing, this line throws, and no branch is removed.
            Dim _Index As Integer = DgvNlocation.CurrentRow.Index
            If _Index = -1 Then Exit Sub
            ' A main branch needs extra steps before it can be removed: a confirmation about point
            ' links, possibly a replacement choice, and deletion of its links.
            If DgvNlocation.Rows(_Index).Cells(ColMainLocFlag.Name).Value.ToString = "1" Then 'กรณีถ้าคลิกที่ LocationID เป็นสาขาหลัก
                ' The warning comes before the replacement dialog, but the branch's point-delivery
                ' links are deleted only after it, so cancelling the dialog leaves them in place.
                If Not CheckPointDLink(_Index, False) Then Exit Sub
                ' The replacement dialog only appears when other served branches remain. If this
                ' is the only branch, it is deleted without choosing a new main branch.
                If NDDLOCATION.Rows.Count - 1 > 0 Then
                    Dim _FrmPOCirRDManageLocMain As New FrmPOCirRDManageLocMain(NDDLOCATION, DgvNlocation.Rows(_Index).Cells(ColNLocID.Name).Value.ToString)
                    If Not _FrmPOCirRDManageLocMain.ShowDialog = Windows.Forms.DialogResult.OK Then Exit Sub
                End If
                ' Links are deleted only when point delivery is on for this row, and only after
                ' the dialog has been accepted.
                If DgvNlocation.Rows(_Index).Cells(ColNLocckPoint.Name).Value Then cirfunc.DelNDDPOINTLINKbyLocation(DgvNlocation.Rows(_Index).Cells(ColNLocID.Name).Value.ToString)
            End If
            Dim up As Boolean = (cirfunc.DelNDDLOCATION(DgvNlocation.Rows(_Index).Cells(ColNLocID.Name).Value.ToString))
            If up Then
                RePageLocaion()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when point delivery is off, because there is nothing to remove. Also returns
    ''' True after the user confirms and, unless delLinks is False, the branch's point links are
    ''' deleted. Returns False only when the user answers No.
    ''' </summary>
    Private Function CheckPointDLink(ByVal rowindex As Integer, Optional ByVal delLinks As Boolean = True) As Boolean
        'CheckPointDLink จะใช้สำหรับตรวจสอบ Point Delivery ที่เปิดเอาไว้ แล้วมีข้อกำหนดการสั่งหนังสือล่วงหน้าให้บริการ Pointdelivery หรือไม่
        'ถ้าปิด Location แล้ว ให้บริการ Point Delivery ต่อ จะทำให้ ข้อมูลการให้บริการ Point Delivery ขาดไป
        'ถ้าผู้ใช้ต้องการ เปิด Point Delivery ต่อ สำหรับ location นี้ จะต้องกำหนด LIMIT DATE การสั่งบริการ Point Delivery ให้ได้รับหนังสือก่อน เริ่ม Trip ที่ลูกค้าสั่ง 
        If DgvNlocation.Rows(rowindex).Cells(ColNLocckPoint.Name).Value Then
            ' The {0} places a line break inside the warning text. Answering No makes the function
            ' return False, and the caller then makes no change.
            If MessageBox.Show(String.Format("การปิด Point Delivery จะส่งผลให้กฎการให้บริการ Point Delivery {0}สำหรับสาขา ถูกปิดด้วย ต้องการยืนยันหรือไม่", vbNewLine), "", MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                If delLinks Then cirfunc.DelNDDPOINTLINKbyLocation(DgvNlocation.Rows(rowindex).Cells(ColNLocID.Name).Value.ToString)
                Return True
            Else
                Return False
            End If

        End If
        ' Reached when point delivery is off for the row, so there are no links to warn about.
        Return True
    End Function
    Private Sub DgvNlocation_CellClick(ByVal seznder As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvNlocation.CellClick
        ' Clicks on the header row are ignored.
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = 5 Then 'ColHomeDelivery
            ' When home delivery is switched off for the whole service (status "0"), clicks on
            ' this column do nothing.
            If HomeDSTATUSID = "0" Then Exit Sub
            If DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                ' The cell and the database flag are flipped together. The grid is not reloaded,
                ' so the other columns keep the values they had.
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "homedelflag", "0", "")
            Else
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "homedelflag", "1", "")
            End If
        ElseIf e.ColumnIndex = 7 Then 'ColPointDelivery
            If PointDSTATUSID = "0" Then Exit Sub
            ' CheckPointDLink only prompts when point delivery is currently on, that is, when
            ' turning it off. On Yes it also deletes the branch's point links. Turning point
            ' delivery on goes through without a prompt.
            If Not CheckPointDLink(e.RowIndex) Then
                Exit Sub
            End If
            If DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                ' Turning point delivery off also resets the due-date setting: the cells show
                ' "Continue" and flag "0", and "0" is sent as the fourth update argument.
                DgvNlocation.Rows(e.RowIndex).Cells(ColDueDate.Name).Value = "Continue"
                DgvNlocation.Rows(e.RowIndex).Cells(ColDueDateFlag.Name).Value = "0"
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "pointdelflag", "0", "0")
            Else
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "pointdelflag", "1", "")
            End If
        ElseIf e.ColumnIndex = 9 Then 'ColFileDelivery
            ' File delivery follows the same toggle pattern as home delivery and is gated by
            ' FileDSTATUSID.
            If FileDSTATUSID = "0" Then Exit Sub
            If DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(False)
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "filedelflag", "0", "")
            Else
                DgvNlocation.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CStr(True)
                cirfunc.UpdateNDDLOCATION(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString, "filedelflag", "1", "")
            End If
        ElseIf e.ColumnIndex = 13 Then
            'Set Attribute Value
            Dim _Value As New FrmPOCirRDManageLocationCo(DgvNlocation.Rows(e.RowIndex).Cells(ColNLocID.Name).Value.ToString)
            ' The edit dialog is seeded from the row's current cells, not from the database.
            _Value.lbName.Text = DgvNlocation.Rows(e.RowIndex).Cells(ColNLocName.Name).Value.ToString
            If DgvNlocation.Rows(e.RowIndex).Cells(ColNLocckHome.Name).Value Then
                _Value.ckHome.Checked = True
            Else
                _Value.ckHome.Checked = False
            End If
            If DgvNlocation.Rows(e.RowIndex).Cells(ColNLocckPoint.Name).Value Then
                _Value.ckPoint.Checked = True
                ' defaultPoint records the point-delivery state before the dialog opens.
                _Value.defaultPoint = "1"
            Else
                _Value.ckPoint.Checked = False
                _Value.defaultPoint = "0"
            End If
            If DgvNlocation.Rows(e.RowIndex).Cells(ColNLocckFile.Name).Value Then
                _Value.ckFile.Checked = True
            Else
                _Value.ckFile.Checked = False
            End If
            ' A due-date flag of "1" selects the Restart option. Any other value selects Continue.
            If DgvNlocation.Rows(e.RowIndex).Cells(ColDueDateFlag.Name).Value.ToString = "1" Then
                _Value.DueDateFlag = "1"
                _Value.RbRestart.Checked = True
            Else
                _Value.DueDateFlag = "0"
                _Value.RbContinue.Checked = True
            End If
            'จัดการสถานะการให้บริการของ Delivery แต่ละอย่าง
            If HomeDSTATUSID = "0" Then
                _Value.ckHome.Enabled = False
            Else
                _Value.ckHome.Enabled = True
            End If

            ' Each delivery checkbox is disabled whenever that delivery service has status "0", so
            ' the dialog cannot switch on a service that is off.
            If PointDSTATUSID = "0" Then
                _Value.ckPoint.Enabled = False
            Else
                _Value.ckPoint.Enabled = True
            End If

            If FileDSTATUSID = "0" Then
                _Value.ckFile.Enabled = False
            Else
                _Value.ckFile.Enabled = True
            End If
            _Value.tbxShipping.Text = DgvNlocation.Rows(e.RowIndex).Cells(ColShipping.Name).Value.ToString
            ' A main branch is shown checked and locked, so it cannot lose main status here. A
            ' non-main branch can be made main.
            If DgvNlocation.Rows(e.RowIndex).Cells(ColMainLocFlag.Name).Value Then
                _Value.ckMainlib.Checked = True
                _Value.ckMainlib.Enabled = False
            Else
                _Value.ckMainlib.Checked = False
                _Value.ckMainlib.Enabled = True
            End If
            ' The location tab is reloaded only when the dialog returns OK.
            If _Value.ShowDialog = Windows.Forms.DialogResult.OK Then
                RePageLocaion()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Renders the points tab. A 35-pixel notice row is shown when no branch offers point delivery,
    ''' and hidden otherwise.
    ''' </summary>
    Private Sub LocationPoint()
        'NLocationPoint
        If NDDLOCATIONPOINT Is Nothing OrElse NDDLOCATIONPOINT.Rows.Count = 0 Then
            TLPPoint.RowStyles(0).Height = 35
            lbNotificationPoint.Visible = True

        Else
            TLPPoint.RowStyles(0).Height = 0
            lbNotificationPoint.Visible = False
        End If

        ' The label is counted from NDDPOINT, so after a search it shows the filtered count.
        CountNDDPOINT()
        DgvPoint.Rows.Clear()

        If NDDPOINT Is Nothing OrElse NDDPOINT.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The first column is a running number that starts at 1, not a database value.
        Dim _Count As Integer = 1
        For Each rows As DataRow In NDDPOINT.Rows
            _POINTID = rows.Item("POINTID").ToString
            _POINTNAME = rows.Item("POINTNAME").ToString
            _POINTTYPE = rows.Item("POINTTYPE").ToString
            _TYPENAME = rows.Item("TYPENAME").ToString
            _MAPPATH = rows.Item("MAPPATH").ToString
            _STATUS = rows.Item("STATUS").ToString
            DgvPoint.Rows.Add(_Count, _POINTID, _POINTNAME, _POINTTYPE, _TYPENAME, _MAPPATH, _STATUS, imgEdit, imgDel)
            _Count += 1
        Next
    End Sub
    Private Sub CountNDDPOINT()
        Dim _countPoint As Integer = 0
        For Each rows As DataRow In NDDPOINT.Rows
            _countPoint += 1
        Next
        lbPoint.Text = String.Format("จุดที่ให้บริการทรัพยากร ทั้งหมด {0} รายการ", _countPoint.ToString("#,##0"))
    End Sub
    ''' <summary>
    ''' The tables are refetched before LocationPoint runs. This also restores the full point list
    ''' after a filtered search.
    ''' </summary>
    Private Sub RePagePoint()
        GetNDDPOINT()
        GetNDDLOCATIONPOINT()
        LocationPoint()
    End Sub

    Private Sub btAddPoint_Click(sender As Object, e As EventArgs) Handles btAddPoint.Click
        ' Mode 1 with an empty ID opens the dialog to add a new point.
        Dim _FrmPOCirRDAddPoint As New FrmPOCirRDManagePoint(1, "")
        If _FrmPOCirRDAddPoint.ShowDialog = Windows.Forms.DialogResult.OK Then
            RePagePoint()
        End If
    End Sub
    Private Sub DgvPoint_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPoint.CellClick
        If e.RowIndex = -1 Then Exit Sub
        With DgvPoint.Rows(e.RowIndex)
            If e.ColumnIndex = ColPEdit.Index Then
                ' Mode 2 with the point's ID opens it to edit. Type, name and map are prefilled
                ' from the grid row.
                Dim _FrmPOCirRDAddPoint As New FrmPOCirRDManagePoint(2, .Cells(ColPointID.Name).Value.ToString)
                _FrmPOCirRDAddPoint.PType = .Cells(ColTypeID.Name).Value.ToString
                _FrmPOCirRDAddPoint.PName = .Cells(ColPName.Name).Value.ToString
                _FrmPOCirRDAddPoint.Pmap = .Cells(ColPMap.Name).Value.ToString
                If _FrmPOCirRDAddPoint.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RePagePoint()
                End If
            ElseIf e.ColumnIndex = ColPDel.Index Then
                Dim msg = MessageBox.Show("ยืนยันการลบรายการ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If msg = Windows.Forms.DialogResult.Yes Then
                    ' The point and its links are removed together, and then the tab is reloaded.
                    cirfunc.DelNDDPOINT(.Cells(ColPointID.Name).Value.ToString)
                    cirfunc.DelNDDPOINTLINK(.Cells(ColPointID.Name).Value.ToString, "")
                    RePagePoint()
                End If
            End If
        End With
    End Sub

    Private Sub btPsearch_Click(sender As Object, e As EventArgs) Handles btPsearch.Click
        Try
            ' An empty search box simply reloads every point.
            If tbxPsearch.TextLength = 0 Then
                RePagePoint()
            Else
                GetNDDPOINT()
                ' The user's text is passed through escapeLike before it goes into the DataView
                ' LIKE filter. For example, "Lib" gives POINTNAME LIKE '%Lib%'.
                Dim rowFilter As String = String.Format("POINTNAME LIKE '%{0}%'", escapeLike(tbxPsearch.Text))
                Dim sort As String = "POINTNAME ASC"
                Dim dv As DataView = New DataView(NDDPOINT, rowFilter, sort, DataViewRowState.CurrentRows)
                NDDPOINT = Nothing
                ' NDDPOINT is replaced by the filtered, name-sorted copy, so LocationPoint and
                ' CountNDDPOINT show only the matches until the next RePagePoint.
                NDDPOINT = dv.ToTable()
                GetNDDLOCATIONPOINT()
                LocationPoint()
                ' The message appears only after the grid has been refreshed to empty.
                If NDDPOINT.Rows.Count = 0 Then
                    MessageBox.Show("NotFound")
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbxPsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxPsearch.KeyDown
        Select Case e.KeyCode
            ' Pressing Enter in the search box runs the same search as the button, with a wait
            ' cursor shown during it.
            Case Keys.Enter
                Cursor = Cursors.WaitCursor
                btPsearch_Click(sender, e)
                Cursor = Cursors.Default
        End Select
    End Sub
#Region "Ter"
    ''' <summary>
    ''' Lists the branches that offer point delivery. When there are none, it shows a notice and
    ''' disables tbLPAdd.
    ''' </summary>
    Private Sub LocationPointSet()
        If NDDLOCATIONPOINT Is Nothing OrElse NDDLOCATIONPOINT.Rows.Count = 0 Then
            TLPPointLink.RowStyles(0).Height = 35
            lbNotificationPointLINK.Visible = True
            tbLPAdd.Enabled = False
        Else
            TLPPointLink.RowStyles(0).Height = 0
            lbNotificationPointLINK.Visible = False
            tbLPAdd.Enabled = True
        End If
        DgvLocationPoint.Rows.Clear()
        DgvPointlink.Rows.Clear()
        If NDDLOCATIONPOINT Is Nothing OrElse NDDLOCATIONPOINT.Rows.Count = 0 Then
            Exit Sub
        End If
        For Each rows As DataRow In NDDLOCATIONPOINT.Rows
            P_LOCATIONID = rows.Item("LOCATIONID").ToString
            P_LOCATIONNAMETHAI = rows.Item("LOCATIONNAMETHAI").ToString
            DgvLocationPoint.Rows.Add(P_LOCATIONID, P_LOCATIONNAMETHAI)
        Next
        ' Loads the links for the branch at the grid's current cell.
        GetPointlink()
    End Sub
    ''' <summary>
    ''' Adds one numbered row per link row, with no grouping by point. This differs from
    ''' GetPointlink.
    ''' </summary>
    Private Sub LocationPointLINK()
        If NDDPOINTLINK Is Nothing OrElse NDDPOINTLINK.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim _Count As Integer = 1
        For Each rows As DataRow In NDDPOINTLINK.Rows
            PL_POINTLINKID = rows.Item("POINTLINKID").ToString
            PL_DAYOFWEEK = rows.Item("DAYOFWEEK").ToString
            PL_DAY = rows.Item("DAY").ToString
            PL_POINTTIME = rows.Item("POINTTIME").ToString
            PL_TIME = rows.Item("TIME").ToString

            _POINTID = rows.Item("POINTID").ToString
            _POINTNAME = rows.Item("POINTNAME").ToString
            _POINTTYPE = rows.Item("POINTTYPE").ToString
            _TYPENAME = rows.Item("TYPENAME").ToString
            _MAPPATH = rows.Item("MAPPATH").ToString
            DgvPointlink.Rows.Add(_Count, _POINTID, _POINTNAME, _POINTTYPE, _TYPENAME, _MAPPATH, _STATUS, imgEdit, imgDel)
            _Count += 1
        Next

    End Sub
    ''' <summary>
    ''' Clears the search box so that the reload shows every branch.
    ''' </summary>
    Private Sub RePagePointLINK()
        tbxLPSearch.Text = ""
        GetNDDLOCATIONPOINT()
        LocationPointSet()
    End Sub
    Private Sub CountNDDPOINTLINK()
        Dim _countPoint As Integer = 0
        ' Counts grid rows, so the label shows points, not individual link rows.
        _countPoint = DgvPointlink.RowCount
        lbLP.Text = String.Format("จุดที่ให้บริการทรัพยากร ทั้งหมด {0} รายการ", _countPoint.ToString("#,##0"))
    End Sub
#End Region

    ''' <summary>
    ''' A click on any cell, including the header, reloads the links for the current branch.
    ''' </summary>
    Private Sub DgvLocationPoint_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvLocationPoint.CellClick
        GetPointlink()
    End Sub
    ''' <summary>
    ''' Builds one DgvPointlink row per distinct point of the selected branch. When a table is
    ''' passed in, it is used instead of fetching links for the branch.
    ''' </summary>
    Private Sub GetPointlink(Optional POINTLINK As DataTable = Nothing)
        Dim _StatusImage As Bitmap
        Dim _STATUSPOINTLINK As String
        Try
            _STATUSPOINTLINK = ""
            Dim _rowindex As Integer = DgvLocationPoint.CurrentCell.RowIndex
            If POINTLINK IsNot Nothing Then
                _NDDPOINTLINK = POINTLINK
            Else
                _NDDPOINTLINK = cirfunc.GetNDDPOINTLINK(DgvLocationPoint.Rows(_rowindex).Cells(ColPLocationID.Name).Value.ToString)
            End If

            If NDDPOINTLINK Is Nothing OrElse NDDPOINTLINK.Rows.Count = 0 Then
                gPoint.Clear()
                DgvPointlink.Rows.Clear()
                CountNDDPOINTLINK()
                Exit Sub
            End If

            ' gPoint holds each point ID once, in the order it was first seen, and this order sets
            ' the order of the grid rows.
            gPoint.Clear()
            For Each rows As DataRow In NDDPOINTLINK.Rows
                If Not gPoint.Contains(rows.Item("pointid").ToString) Then
                    gPoint.Add(rows.Item("pointid").ToString)
                End If
            Next

            ' oTable gathers one row per weekday for the point being processed. DayofWeek is its
            ' key, so Rows.Find can locate an existing day.
            Dim oTable As New DataTable
            oTable.Columns.Add("DayofWeek", GetType(System.String))
            oTable.Columns.Add("Day", GetType(System.String))
            oTable.Columns.Add("Time", GetType(System.String))
            Dim pk(1) As DataColumn
            pk(0) = oTable.Columns("DayofWeek")
            oTable.PrimaryKey = pk
            DgvPointlink.Rows.Clear()
            For Each gP As String In gPoint
                ' Picks this point's link rows, sorted by weekday and then by time, so the merged
                ' times come out in ascending order.
                Dim sql As String = String.Format("pointid = '{0}'", gP)
                Dim sort As String = "POINTID ASC, DAYOFWEEK ASC, POINTTIME ASC"
                Dim dv As DataView = New DataView(NDDPOINTLINK, sql, sort, DataViewRowState.CurrentRows)
                Dim dt As DataTable = dv.ToTable
                For Each row As DataRow In dt.Rows
                    _STATUSPOINTLINK = row.Item("pointtype").ToString
                    ' Only type "2" rows are merged by weekday. Other types produce a row with no
                    ' schedule text.
                    If _STATUSPOINTLINK = "2" Then
                        ' When the weekday is already present, the new time is appended. For
                        ' example, Monday rows at 09:00 and 13:00 give "09:00, 13:00".
                        Dim DRDay = oTable.Rows.Find(row.Item("dayofweek").ToString)
                        If DRDay IsNot Nothing Then
                            Dim dr As DataRow = DRDay
                            For Each ro As DataRow In oTable.Rows
                                If ro.Item("dayofweek").ToString = dr.Item("dayofweek").ToString Then
                                    If ro.Item("TIME").ToString <> "" Then
                                        ro.Item("TIME") = String.Format("{0}, {1}", ro.Item("TIME").ToString, row.Item("TIME").ToString)
                                    Else
                                        ro.Item("TIME") = String.Format("{0}", row.Item("TIME").ToString)
                                    End If


                                End If
                            Next
                            dr = Nothing
                        Else
                            ' The first link for a weekday creates that day's row, holding its
                            ' display name and first time.
                            oTable.Rows.Add(row.Item("dayofweek").ToString, row.Item("day").ToString, row.Item("TIME").ToString)
                        End If
                    End If
                Next
                Dim RowIndex As Integer = Me.DgvPointlink.Rows.Add()
                Dim RowData As DataGridViewRow = Me.DgvPointlink.Rows(RowIndex)
                RowData.Cells(ColPLID.Name).Value = gP
                Dim Strday As String = ""
                ' _STATUSPOINTLINK still holds the type of the last row read for this point.
                If _STATUSPOINTLINK = "2" Then
                    Dim sCount As Boolean = False
                    ' The status image is set once per weekday row, so the value that remains is
                    ' the one for the last weekday: complete when its time is non-empty, blocked
                    ' otherwise. The days are joined one per line as "day time".
                    For Each rows As DataRow In oTable.Rows
                        If rows.Item("Time").ToString <> "" Then
                            _StatusImage = New Bitmap(My.Resources.Complete16)
                        Else
                            _StatusImage = New Bitmap(My.Resources.IsBlock16)
                        End If
                        If Not sCount Then
                            Strday &= String.Format("{0} {1}", rows.Item("day").ToString, rows.Item("Time").ToString)
                            sCount = True
                        Else
                            Strday &= String.Format("{0}{1} {2}", Environment.NewLine, rows.Item("day").ToString, rows.Item("Time").ToString)
                        End If
                    Next
                Else
                    _StatusImage = New Bitmap(My.Resources.Complete16)
                End If
                RowData.Cells(ColPLStatus.Name).Value = _StatusImage
                RowData.Cells(ColPLID.Name).Value = gP
                ' Name and type come from the first of this point's rows.
                RowData.Cells(ColPLName.Name).Value = dt(0).Item("pointname").ToString
                RowData.Cells(ColPLTypeID.Name).Value = dt(0).Item("pointtype").ToString
                RowData.Cells(ColPLTypename.Name).Value = dt(0).Item("typename").ToString
                RowData.Cells(ColPLdayofweek.Name).Value = Strday
                ' Only type "2" points get the edit icon. Other types show a placeholder icon.
                If _STATUSPOINTLINK = "2" Then
                    RowData.Cells(ColPLEdit.Name).Value = imgEdit
                Else
                    RowData.Cells(ColPLEdit.Name).Value = New Bitmap(My.Resources.ReferenceNo)
                End If
                RowData.Cells(ColPLDel.Name).Value = imgDel
                ' oTable is emptied so that the next point's weekdays do not mix with this
                ' point's.
                oTable.Rows.Clear()
            Next

            ' Runs after all points are added, so the label counts the finished grid.
            CountNDDPOINTLINK()
        Catch ex As Exception
        End Try
    End Sub


End Class
