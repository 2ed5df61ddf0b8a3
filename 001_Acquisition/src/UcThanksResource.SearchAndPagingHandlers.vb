Imports BelsaVik
Imports BelsaVik.MessageLanguage

''' <summary>
''' The list's search, paging, selection and patron handlers, as the gift list (UcComplimentResource)
''' has them, on the gifts waiting for their thank-you letter (SGTYPE 2).
''' </summary>
Partial Public Class UcThanksResource

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        pnCondition1.Visible = Not pnCondition1.Visible
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ModeSearch = True
        currentKey = objClass.ReTextToInsert(txtSearch.Text)
        Query_CMP(status, SGTYPE, "", cmblocation.SelectedValue.ToString, cmbSearchVendor.SelectedValue.ToString, cmbSearchType.SelectedIndex, txtSearch.Text)
        Load_ComplimentItem(0)
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then btnSearch_Click(sender, e)
    End Sub

    Private Sub btnClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSearch.Click
        ModeSearch = False
        txtSearch.Text = ""
        SelectValue(cmblocation, "9999")
        SelectValue(cmbSearchVendor, "9999")
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvSuggestion.RowCount = 0 Then Exit Sub
        pageNo = 0
        Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
        Load_ComplimentItem(pageNo)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        Load_ComplimentItem(0)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Load_ComplimentItem(pageNo - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Load_ComplimentItem(pageNo + 1)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Load_ComplimentItem(pageCount - 1)
    End Sub

    ''' <summary>The ticked gifts that need no thank-you letter, with the reason DlgNotAcq asks for.</summary>
    Private Sub btnNoAcq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoAcq.Click
        List.Clear()
        For Each dr As DataGridViewRow In dgvSuggestion.Rows
            If CBool(dr.Cells(0).Value) Then List.Add(dr.Cells("ColACQBIBID").Value.ToString)
        Next
        If List.Count = 0 Then
            MessageBox.Show(getMessage(Me.GetType, "เลือกทรัพยากรที่ไม่ต้องการจัดทำหนังสือขอบคุณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        SGIDList = String.Join(",", List.ToArray)
        Dim dlg As New DlgNotAcq(SGIDList, DlgNotAcq.sgType.thk)
        If dlg.ShowDialog = DialogResult.OK Then
            Query_CMP(status, SGTYPE, "", "9999", "9999", 999, "")
            Load_ComplimentItem(pageNo)
        End If
    End Sub

    Private Sub dgvSuggestion_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSuggestion.SelectionChanged
        ' Mono raises a selection change while the list is cleared for a reload, with no current
        ' row, and as it adds a row, before the row holds its values.
        If dgvSuggestion.CurrentRow Is Nothing OrElse dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value Is Nothing Then Exit Sub
        ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
        Load_Detail()
        curQTY = CInt(Val(dgvSuggestion.CurrentRow.Cells("Colquantity").Value))
    End Sub

    ''' <summary>All is ticked when every row is ticked, and unticked as soon as one is not.</summary>
    Private Sub dgvSuggestion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        dgvSuggestion.EndEdit()
        ckbAll.Checked = dgvSuggestion.RowCount > 0 AndAlso dgvSuggestion.Rows.Cast(Of DataGridViewRow).All(Function(r) CBool(If(r.Cells(0).Value, False)))
    End Sub

    ''' <summary>The patron the letter's gifts are filed under, picked in Patron's search.</summary>
    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        If Not IO.File.Exists(My.Application.Info.DirectoryPath + "\Patron\Patron.exe") Then
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\Patron\Patron.exe")
        Dim patronType As Type = asm.GetType(asm.GetName.Name + ".FrmPTSearch")
        If Not GetType(ItfPatronSearch).IsAssignableFrom(patronType) Then Exit Sub
        Dim search = CType(Activator.CreateInstance(patronType), ItfPatronSearch)
        search.sSearchType = 2
        If search.getForm.ShowDialog = DialogResult.OK Then
            memberid = search.sMemberID
            txtEmail.Text = objClass.GetUserEmailbyMemberid(memberid)
            txtApprover.Text = objClass.GetUserNameByMemberid(memberid)
        End If
    End Sub
End Class
