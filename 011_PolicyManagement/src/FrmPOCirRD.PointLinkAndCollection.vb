' Form logic for two tabs: point links belonging to the selected location, and the collections
' assigned versus all collections available. Point-link actions read the current row of
' DgvLocationPoint to know which location they act on, open the add or time-edit dialogs, and
' reload the link grid through GetPointlink when a dialog returns OK. Collection moves go through
' cirfunc and, only on success, RePageCollection reloads both tables and redraws both grids.
' Exceptions in the handlers are shown in a message box, not rethrown.
Imports BelsaVik
Partial Public Class FrmPOCirRD
    Inherits BelsaVik._inheritForm


#Region "Pointlink"

    Private Sub tbLPAdd_Click(sender As Object, e As EventArgs) Handles tbLPAdd.Click

        Try
            GetNDDPOINT()
            Dim RowIndex As Integer = DgvLocationPoint.CurrentCell.RowIndex
            Dim frm As New FrmPOCirRDManageAddLocationLink(NDDPOINT, DgvLocationPoint.Rows(RowIndex).Cells(ColPLocationID.Name).Value.ToString, gPoint, DgvLocationPoint.Rows(RowIndex).Cells(ColPLocationName.Name).Value.ToString)
            Dim dr As DialogResult = frm.ShowDialog
            ' OK means a link was saved, so the grid is reloaded; Abort means the point is already
            ' linked, so its existing row is found by PointID and opened for editing instead.
            If dr = Windows.Forms.DialogResult.OK Then
                GetPointlink(Nothing)
            ElseIf dr = Windows.Forms.DialogResult.Abort Then
                For Each xrow As DataGridViewRow In DgvPointlink.Rows

                    If xrow.Cells(ColPLID.Name).Value.Equals(frm.PointID) Then
                        Dim rxrow As Integer = xrow.Index
                        DgvPointlink.CurrentCell = DgvPointlink.Rows(rxrow).Cells(ColPLName.Name)
                        DgvPointlink.Rows(rxrow).Cells(ColPLName.Name).Selected = True

                        ' Opens the existing link as if its Edit cell had been clicked.
                        dgvpointlinkclick(rxrow, ColPLEdit.Index)

                    End If
                Next

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbxLPSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxLPSearch.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs the same search as the button, with a wait cursor while it runs.
                Cursor = Cursors.WaitCursor
                Call btLPSearch_Click(sender, e)
                Cursor = Cursors.Default
        End Select

    End Sub

    Private Sub btLPSearch_Click(sender As Object, e As EventArgs) Handles btLPSearch.Click
        Try
            ' An empty search box just reloads the full list.
            If tbxLPSearch.TextLength = 0 Then
                GetPointlink(Nothing)
                Exit Sub
            End If
            ' The list is reloaded first so the filter below works on all links rather than on an
            ' earlier search result.
            GetPointlink(Nothing)
            ' The text is passed through escapeLike before going into the filter; for input "gate"
            ' the view keeps rows whose POINTNAME contains "gate", sorted A to Z.
            Dim selectStr As String = String.Format("POINTNAME LIKE '%{0}%'", escapeLike(tbxLPSearch.Text))
            Dim sort As String = "POINTNAME ASC"
            Dim xDV As New DataView(NDDPOINTLINK, selectStr, sort, DataViewRowState.CurrentRows)
            NDDPOINTLINK = Nothing
            ' NDDPOINTLINK is replaced by the filtered copy, so it holds only the matches until
            ' the next reload.
            NDDPOINTLINK = xDV.ToTable

            If NDDPOINTLINK.Rows.Count = 0 Then
                DgvPointlink.Rows.Clear()
                MessageBox.Show("NotFound")
            Else
                GetPointlink(NDDPOINTLINK)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvPointlink_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPointlink.CellClick
        ' Header clicks report row -1 and are ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        dgvpointlinkclick(e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub dgvpointlinkclick(RowIndex As Integer, ColumnIndex As Integer)
        Try
            ' Edit and delete both act on the location selected in DgvLocationPoint, not on
            ' anything stored in the link row.
            Dim LocationRowIndex As Integer = DgvLocationPoint.CurrentCell.RowIndex
            With DgvPointlink.Rows(RowIndex)
                If ColumnIndex = ColPLEdit.Index Then
                    ' Only links of type "2" have a time dialog; clicking Edit on any other type
                    ' does nothing.
                    If .Cells(ColPLTypeID.Name).Value.ToString = "2" Then
                        Dim pointlinkID As String = .Cells(ColPLID.Name).Value.ToString
                        Dim frm As New FrmPOCirRDManagePoineLinkTime(PopupPanel.popupOptioneEdit, DgvLocationPoint.Rows(LocationRowIndex).Cells(ColPLocationID.Name).Value.ToString, pointlinkID, .Cells(ColPLTypename.Name).Value.ToString, .Cells(ColPLName.Name).Value.ToString)
                        Dim dr As DialogResult = frm.ShowDialog
                        If dr = Windows.Forms.DialogResult.OK Then
                            GetPointlink(Nothing)
                        End If
                    End If
                ElseIf ColumnIndex = ColPLDel.Index Then
                    ' Yes/No confirmation; the link is deleted and the grid reloaded only on Yes.
                    If MessageBox.Show("ยืนยันการลบรายการ หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Call cirfunc.DelNDDPOINTLINK(.Cells(ColPLID.Name).Value.ToString, DgvLocationPoint.Rows(LocationRowIndex).Cells(ColPLocationID.Name).Value.ToString)
                        GetPointlink(Nothing)
                    End If

                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "NDDCOLLECTION"

    Private Sub CollectionDisplay()
        ' Fills the grid of all collections from _COLLECTION; the count label is refreshed first.
        DgvCollec.Rows.Clear()
        Call CountNDDCOLLECTION()
        If Not _COLLECTION Is Nothing Then
            ' A nonzero row count converts to True, so an empty table adds no rows.
            If _COLLECTION.Rows.Count Then


                For Each dr As DataRow In _COLLECTION.Rows
                    ' _COLLECTIONID and _COLLECTIONNAME are overwritten per row and end up holding
                    ' the last row's values.
                    _COLLECTIONID = dr.Item("COLLECTIONID").ToString
                    _COLLECTIONNAME = dr.Item("COLLECTIONNAME").ToString

                    DgvCollec.Rows.Add(_COLLECTIONID, _COLLECTIONNAME)
                Next
            End If

        End If

    End Sub

    Private Sub setCollectionDisplay()
        ' Fills the grid of collections already assigned, from NDDCOLLECTION.
        DgvsetCollec.Rows.Clear()
        If Not NDDCOLLECTION Is Nothing Then
            If NDDCOLLECTION.Rows.Count Then


                For Each dr As DataRow In NDDCOLLECTION.Rows
                    _COLLECTIONID = dr.Item("COLLECTIONID").ToString
                    _COLLECTIONNAME = dr.Item("COLLECTIONNAME").ToString

                    DgvsetCollec.Rows.Add(_COLLECTIONID, _COLLECTIONNAME)

                Next
            End If

        End If

    End Sub

    Private Sub CountNDDCOLLECTION()
        Dim count As String = ""
        Dim rowCount As Integer = 0
        For Each xRow As DataRow In NDDCOLLECTION.Rows
            rowCount += 1
        Next
        ' The label counts NDDCOLLECTION rows, not _COLLECTION; 1234 rows displays as "1,234".
        lbCollec.Text = String.Format("คอลเลกชันที่ให้บริการ ทั้งหมด {0} รายการ", rowCount.ToString("#,##0"))
    End Sub

    Private Sub RePageCollection()
        ' Both tables are reloaded before either grid is redrawn, because CollectionDisplay reads
        ' NDDCOLLECTION for its count.
        GetCOLLECTION()
        GetNDDCOLLECTION()
        CollectionDisplay()
        setCollectionDisplay()
    End Sub

    Private Sub btnCollecIn_Click(sender As Object, e As EventArgs) Handles btnCollecIn.Click
        Try
            Dim RowIndex As Integer = DgvCollec.CurrentRow.Index
            If RowIndex = -1 Then Exit Sub
            ' Adds the selected collection to the assigned set; the grids refresh only when the
            ' insert returns True.
            If cirfunc.InsertNDDCOLLECTION(DgvCollec.Rows(RowIndex).Cells(CollecID.Name).Value.ToString) Then
                RePageCollection()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnCollecOut_Click(sender As Object, e As EventArgs) Handles btnCollecOut.Click
        Try
            Dim RowIndex As Integer = DgvsetCollec.CurrentRow.Index
            If RowIndex = -1 Then Exit Sub
            ' Removes the selected assigned collection; refresh happens only when the delete
            ' returns True.
            If cirfunc.DelNDDCOLLECTION(DgvsetCollec.Rows(RowIndex).Cells(setCollecID.Name).Value.ToString) Then
                RePageCollection()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
