''' <summary>
''' A user control that lists quotation resources from objQuotation.QueryNOTCompareResourceCount in
''' a grid with a check column, and lets the user either cancel or extend the quotations of the
''' checked rows. The constructor and Refresh both reload the grid through Load_CompareResource.
''' Both buttons follow the same path: collect the checked rows, ask QueryBIBnITEMQuotation for each
''' row's item IDs, join them into ItemIDList, show a dialog, and on OK run updates through
''' DbExecute and reload. The click handlers keep the per-row checks and ckbAll in step.
''' </summary>
Public Class UcNOTCompareResource
    ''' <summary>
    ''' formID is the second part of the "06.formID.x.y" code shown in error messages, so each
    ''' message names this control and the step that failed.
    ''' </summary>
    Dim formID As Integer = GlobalVar._UcNOTCompareResource
    Dim objQuotation As New Quotation
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim strSQL As String = ""

    Dim _ACQITEMID As String = ""
    Dim _ACQBIBID As String = ""
    ''' <summary>
    ''' Rebuilt by Select_ACQBIBIDList on each button click and only used to test whether any
    ''' checked row has an acqbibid.
    ''' </summary>
    Dim BIBIDList As New ArrayList
    ''' <summary>
    ''' Holds comma-joined acqitemid values such as "5,8,9", passed to the dialogs and spliced into
    ''' SQL IN clauses.
    ''' </summary>
    Dim ItemIDList As String = ""
    Dim ResourceDT As New DataTable
    Dim _QTID As String = ""

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent must run first, because loading adds rows to grid columns it
        ' creates.
        Refresh()
    End Sub

    ''' <summary>
    ''' Refresh is overridden to reload data from the database, not only to repaint.
    ''' </summary>
    Public Overrides Sub Refresh()
        Load_CompareResource()
    End Sub

    Private Sub Load_CompareResource()
        Try
            ResourceDT = objQuotation.QueryNOTCompareResourceCount()
            ' Both branches clear the grid, so a Nothing or empty result leaves an empty grid
            ' rather than stale rows.
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                dgvCompareResource.Rows.Clear()
            Else
                dgvCompareResource.Rows.Clear()
                With ResourceDT
                    For i = 0 To ResourceDT.Rows.Count - 1
                        ' Values must match the grid's column order: check (the string "False"), a
                        ' 1-based running number (the third row gets "3"), prioname, LISTS, isbn,
                        ' the short form of qtenddate, qty, acqbibid and qtid.
                        dgvCompareResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("prioname").ToString, .Rows(i).Item("LISTS").ToString, .Rows(i).Item("isbn").ToString, objClass.ConvertShortDate(.Rows(i).Item("qtenddate").ToString), _
                                                    .Rows(i).Item("qty").ToString, .Rows(i).Item("acqbibid").ToString, .Rows(i).Item("qtid").ToString)
                    Next
                End With
            End If
        Catch ex As Exception
            ' A failure part way through the loop leaves the rows added so far in the grid.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' A row counts when its first cell converts to True and its acqbibid is not empty; duplicates
    ''' are kept.
    ''' </summary>
    Private Sub Select_ACQBIBIDList()

        BIBIDList = New ArrayList
        For Each row As DataGridViewRow In dgvCompareResource.Rows
            If CBool(row.Cells(0).Value) = True And row.Cells("Colacqbibid").Value.ToString <> "" Then
                BIBIDList.Add(row.Cells("Colacqbibid").Value.ToString)
            End If
        Next
    End Sub

    Private Sub dgvCompareResource_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCompareResource.SelectionChanged
        Try
            ' The empty Catch means that when there is no current row, the previous IDs stay.
            _ACQBIBID = dgvCompareResource.CurrentRow.Cells("Colacqbibid").Value.ToString
            _QTID = dgvCompareResource.CurrentRow.Cells("Colqtid").Value.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvCompareResource_Click(sender As Object, e As EventArgs) Handles dgvCompareResource.Click
        ' A click anywhere in the grid flips the current row's ColCheck.
        If dgvCompareResource.RowCount > 0 Then
            If CBool(dgvCompareResource.CurrentRow.Cells("ColCheck").Value) Then
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvCompareResource.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Select_ACQBIBIDList()

        ' With nothing checked, only a localized warning is shown.
        If BIBIDList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการทรัพยากรที่ต้องการยกเลิกการเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            Dim AcqItemIDs As New ArrayList
            ItemIDList = ""
            Dim BibDT As New DataTable
            For Each gridRow As DataGridViewRow In dgvCompareResource.Rows
                ' Same filter as Select_ACQBIBIDList, so only the rows counted there are queried.
                If Not CBool(gridRow.Cells(0).Value) OrElse gridRow.Cells("Colacqbibid").Value.ToString = "" Then Continue For
                ' Each checked row's qtid and acqbibid pair yields its items; items from all rows
                ' are appended in grid order without removing duplicates.
                BibDT = objQuotation.QueryBIBnITEMQuotation(gridRow.Cells("Colqtid").Value.ToString, gridRow.Cells("Colacqbibid").Value.ToString)
                For i = 0 To BibDT.Rows.Count - 1
                    AcqItemIDs.Add(BibDT.Rows(i).Item("acqitemid").ToString)
                Next
            Next
            For Each row As String In AcqItemIDs
                ItemIDList += row.ToString + ","
            Next
            ' If the queries returned no items, the method ends without showing a dialog.
            If ItemIDList = "" Then Exit Sub
            ' Drops the trailing comma: "5,8,9," has length 6, so the first 5 characters "5,8,9"
            ' are kept.
            ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
            ' The updates run only when this dialog returns OK.
            Dim dlg As New DlgNotAcq(ItemIDList, DlgNotAcq.sgType.additem)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    Dim db As New BelsaVik.Database.DbExecute
                    Dim QtDT As New DataTable
                    ' Finds every quotation that lists any chosen item, not only the qtid values
                    ' of the checked rows.
                    strSQL = "select distinct q.qtid from lib_acqquotation q,lib_acqquotationlist ql"
                    strSQL += " where q.qtid=ql.qtid"
                    strSQL += " and ql.acqitemid in (" & ItemIDList & ")"
                    QtDT = db.GetRows(strSQL)
                    ' If GetError is not empty, nothing is updated and no message is shown.
                    If db.GetError = "" Then
                        If QtDT.Rows.Count > 0 Then
                            ' Each quotation and item pair sets qtflag to 3 on the matching list
                            ' row and processid to 4 on the item. For example, 2 quotations and 3
                            ' items give 6 list updates and 6 item updates.
                            For i = 0 To QtDT.Rows.Count - 1
                                For Each item As String In AcqItemIDs
                                    strSQL = " update lib_acqquotationlist set qtflag=3"
                                    strSQL += " where acqitemid in (" & item.ToString & ")"
                                    strSQL += " and qtid in (" & QtDT.Rows(i).Item("qtid").ToString & ")"
                                    db.Execute(strSQL)

                                    strSQL = "update lib_acqitem set processid=4"
                                    strSQL += " where acqitemid=" & item.ToString
                                    db.Execute(strSQL)
                                Next
                            Next
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                ' Reloads after an OK whether or not the updates raised an error, so the grid
                ' shows the stored state.
                Load_CompareResource()
            End If
        End If
    End Sub

    Private Sub btnExpand_Click(sender As Object, e As EventArgs) Handles btnExpand.Click
        Select_ACQBIBIDList()

        If BIBIDList.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการทรัพยากรที่ต้องการขยายเวลาการเสนอราคา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else

            ItemIDList = ""
            Dim AcqItemIDs As New ArrayList
            ' Parallel to AcqItemIDs: index k holds the qtid of the grid row that item k came
            ' from, for the per-item update below.
            Dim ItemQTIDs As New ArrayList
            Dim BibDT As New DataTable
            For Each gridRow As DataGridViewRow In dgvCompareResource.Rows
                If Not CBool(gridRow.Cells(0).Value) OrElse gridRow.Cells("Colacqbibid").Value.ToString = "" Then Continue For
                BibDT = objQuotation.QueryBIBnITEMQuotation(gridRow.Cells("Colqtid").Value.ToString, gridRow.Cells("Colacqbibid").Value.ToString)
                For i = 0 To BibDT.Rows.Count - 1
                    AcqItemIDs.Add(BibDT.Rows(i).Item("acqitemid").ToString)
                    ItemQTIDs.Add(gridRow.Cells("Colqtid").Value.ToString)
                Next
            Next
            For Each row As String In AcqItemIDs
                ItemIDList += row.ToString + ","
            Next
            If ItemIDList = "" Then Exit Sub
            ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
            ' An empty result from Gen_QTID stops the method before the dialog; its value is not
            ' used otherwise here.
            If objQuotation.Gen_QTID() = "" Then Exit Sub

            ' The wait cursor stays on while the dialog is open and is reset below whether or not
            ' it returns OK.
            Me.Cursor = Cursors.WaitCursor

            Dim dlg As New FrmContactVendor(ItemIDList, AcqItemIDs, FrmContactVendor.QTMode.expand)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    Dim db As New BelsaVik.Database.DbExecute
                    ' Each item is flagged only in its own row's quotation, unlike the cancel
                    ' path, which flags every quotation that contains the items.
                    For k = 0 To AcqItemIDs.Count - 1
                        strSQL = "update lib_acqquotationlist set"
                        strSQL += " qtflag=2"
                        strSQL += " where qtid=" & ItemQTIDs(k).ToString
                        strSQL += " and acqitemid in (" & AcqItemIDs(k).ToString & ")"
                        db.Execute(strSQL)
                    Next

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                Load_CompareResource()
            End If
            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Sets every row's check column to match ckbAll; DoEvents on each row lets the grid repaint
    ''' during long loops.
    ''' </summary>
    Private Sub ckbAll_Click(sender As Object, e As EventArgs) Handles ckbAll.Click
        If dgvCompareResource.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked Then
                    'ติั๊ก
                    For i = 0 To dgvCompareResource.RowCount - 1
                        dgvCompareResource.Rows(i).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    'ออก
                    For i = 0 To dgvCompareResource.RowCount - 1
                        dgvCompareResource.Rows(i).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' Shows a plain message without the numbered error code used elsewhere.
                MessageBox.Show("Error while checking all items", "", MessageBoxButtons.OK)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub dgvCompareResource_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompareResource.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the check box edit, so the loops below read the new value and not
            ' the old one.
            dgvCompareResource.EndEdit()
            If dgvCompareResource.Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim BIBID As String = dgvCompareResource.CurrentRow.Cells("Colacqbibid").Value.ToString
                ' While ckbAll is checked, any row that is Nothing or False clears ckbAll and ends
                ' the method.
                If ckbAll.Checked Then
                    'ติ๊ก all
                    For m = 0 To dgvCompareResource.RowCount - 1
                        If dgvCompareResource.Rows(m).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If Not CBool(dgvCompareResource.Rows(m).Cells(0).Value) Then
                                ckbAll.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                Else
                    'กรณีออก ทุกตัว
                    If Not ckbAll.Checked Then
                        ' While ckbAll is unchecked, checked rows are counted. The first row that
                        ' is explicitly False ends the method, and rows that are Nothing are
                        ' skipped without being counted.
                        For j = 0 To dgvCompareResource.RowCount - 1
                            If dgvCompareResource.Rows(j).Cells(0).Value Is Nothing Then
                            Else
                                If Not CBool(dgvCompareResource.Rows(j).Cells(0).Value) Then
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                Else
                                    If CBool(dgvCompareResource.Rows(j).Cells(0).Value) Then i += 1
                                End If
                            End If
                        Next
                        '1.กรณีเปิดติ๊กเต็มหมดทุกตัว ให้ ติ๊ก all 
                        If i = dgvCompareResource.Rows.Count Then ckbAll.Checked = True
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception, such as no current row when BIBID is read, is ignored after the
            ' cursor is reset.
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
    End Sub

End Class
