' Handlers for the suggestion list screen: key filters that limit text boxes to digits (plus a few
' extra characters per field), toolbar actions, and syncing of the select-all checkbox with the
' grid. Refresh, import and page entry all reload the list by calling Query_CMP and then
' Load_ComplimentItem with a zero-based page index. Export reads CMPDT rather than the grid cells.
' Edit Detail opens the second split panel in edit mode and loads the detail.
Imports BelsaVik
Partial Public Class UcComplimentResource
    Inherits System.Windows.Forms.UserControl

#Region "Variable"

#End Region
#Region "Button"

#Region "Clear"
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtApprover.Clear()
    End Sub
#End Region

#End Region
#Region "Keypress"
    ''' <summary>
    ''' Codes 0 to 31 and 127 are let through so Backspace, Delete and other control keys keep
    ''' working. Code 88 is an uppercase X. Any other key is marked handled and dropped.
    ''' </summary>
    Private Sub txtISBN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31, Asc("0") To Asc("9"), 88, 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txtQuantity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31, Asc("0") To Asc("9"), 127
            Case Else
                e.Handled = True
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Keeps ckbAll consistent with the tick boxes in column 0 after a click. If ckbAll is ticked,
    ''' the first row that is Nothing or False unticks it and ends the method. If ckbAll is
    ''' unticked, Nothing rows are skipped, any False row ends the method, and each True row is
    ''' counted. For example, three rows all True give a count of 3, which equals the row count, so
    ''' ckbAll becomes ticked.
    ''' </summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits the pending checkbox edit so that Value shows the state after this click,
            ' not before it.
            dgvSuggestion.EndEdit()
            If dgvSuggestion.Rows.Count > 0 Then
                Dim count As Integer = 0
                Dim txt As String = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
                If ckbAll.Checked = True Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                                ckbAll.Checked = False
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Next
                ElseIf ckbAll.Checked = False Then
                    For i As Integer = 0 To dgvSuggestion.RowCount - 1
                        If dgvSuggestion.Rows(i).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf CBool(dgvSuggestion.Rows(i).Cells(0).Value) = False Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            If CBool(dgvSuggestion.Rows(i).Cells(0).Value) = True Then
                                count += 1
                            End If
                        End If
                    Next
                    If count = dgvSuggestion.Rows.Count Then
                        ckbAll.Checked = True
                    End If
                End If
            End If
            ' The cursor is reset here and on every early exit, and also in the Catch, so an error
            ' never leaves the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub txtUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            ' Comma and period are accepted alongside digits, so the unit field can hold a decimal
            ' separator.
            Case 0 To 31, Asc(","), Asc("."), Asc("0") To Asc("9"), 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub txtYear_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 0 To 31, Asc("0") To Asc("9"), 127
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        ' Reloads with the current status and SGType filters, then shows the first page.
        Query_CMP(status, SGType, "", "9999", "9999", 999, "")
        Load_ComplimentItem(0)
    End Sub

    Private Sub tsbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim dt As DataTable
        ' Rows are added in the column order of the "cmp" export table. Values come from CMPDT, so
        ' the export holds the whole loaded set, not only the grid's current page.
        dt = objClass.CreateDatatableForExport("cmp")
        For Each row As DataRow In CMPDT.Rows
            dt.Rows.Add(row!itemTitle.ToString(), row!sgISBN.ToString(), row!sgedition.ToString(), _
                        row!sgyear.ToString(), row!VDNAME.ToString(), row!langcode.ToString(), _
                        row!sgquantity.ToString(), row!sgrepeatnote.ToString(), _
                        row!usersuggest.ToString())
        Next
        Dim frm As New FrmExportItem(dt)
        ' The dialog's result is not used; the form is disposed either way.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If
        frm.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        Dim frm As New DlgImportItem(DlgImportItem.ImportType.compliment)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Unlike Refresh, this reload passes the current user's officer location in place of
            ' "9999".
            Query_CMP(status, SGType, "", objClass.GetOfficerLocation(Member.Users.UserID), "9999", 999, "")
            Load_ComplimentItem(0)
        End If
        frm.Dispose()
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim page As Integer
                ' Empty or non-numeric text, or a value that overflows Integer, leaves the list
                ' unchanged.
                If Not Integer.TryParse(txtPage.Text, page) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' The typed page is 1-based. "3" loads index 2, and "0" is clamped to index 0.
                Load_ComplimentItem(Math.Max(page - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        Select Case Asc(e.KeyChar)
            Case 0 To 31, Asc("0") To Asc("9"), 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub tsbEditDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditDetail.Click
        ' editmode is set before the empty-grid check, so it stays True even when nothing is
        ' loaded.
        editmode = True
        If dgvSuggestion.Rows.Count = 0 Then
            Exit Sub
        End If
        btnSelectUser.Enabled = True
        tabSave.Enabled = True
        SplitContainer1.Panel2Collapsed = False
        ' Clears the detail controls in edit mode first, so Load_Detail fills a blank form.
        ClearControl(GlobalVar.EditMode.Edit)
        Load_Detail()
    End Sub
    Private Sub cmbMatType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMatType.SelectedValueChanged
        Try
            ' The chosen type's detail form replaces the panel's, in view mode. If SelectedValue
            ' is Nothing, ToString throws and the Catch swallows it.
            ClearControl(GlobalVar.EditMode.View)
        Catch ex As Exception

        End Try
    End Sub

End Class
