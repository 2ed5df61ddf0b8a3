' Shows two grids of links between authority link types and tags: bibliographic tags
' (LIB_AUTHLINKTYPEBIB with LIB_BIBTAG) and journal article tags (LIB_AUTHLINKTYPEJN with
' LIB_SRLJTAG). Clicking a grid row toggles its check cell, opens AuthFrmManageLinkBib to edit it,
' or deletes it. Toolbar buttons add a link through the same dialog or delete every checked row.
' After each change the affected grid is reloaded from the database, so what it shows is the
' stored data. Both loaders and DeleteControlTag overwrite the shared strSQL and dt fields, so
' these hold only what the last call built.
Imports BelsaVik
Imports BelsaVik.Database

Public Class AuthFrmLinkTag

    ''' <summary>
    ''' Scratch buffer shared by every query; each method assigns it afresh before appending
    ''' clauses.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Holds the result of whichever loader ran last; each load replaces it.
    ''' </summary>
    Dim dt As DataTable

    Private Sub AuthFrmLinkTag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLinkTagBib()
        LoadLinkTagArticle()
    End Sub

    Private Sub LoadLinkTagBib()

        ' Clearing first makes each reload replace the rows instead of appending to them, which
        ' every refresh after an insert, edit or delete relies on.
        dgvLinkBibTag.Rows.Clear()

        ' The where clause acts as inner joins. A link type appears only if it has a bib tag row
        ' whose tag exists in LIB_BIBTAG, and it appears once per such tag. A type with three bib
        ' tags gives three grid rows. Authority type '4' is left out.
        strSQL = "select a.LNKTYPEID, a.TAGDETAILTHAI, a.TAGDETAILENG, a.TYPEID, a.TAGID, " & _
                 "b.TYPENAMETHAI, b.TYPENAMEENG, c.BIBTAG, d.TAGNAME "
        strSQL &= " from LIB_AUTHLINKTYPE a, LIB_AUTHTYPE b, LIB_AUTHLINKTYPEBIB c, LIB_BIBTAG d"
        strSQL &= " where a.TYPEID = b.TYPEID"
        strSQL &= " and a.LNKTYPEID = c.LNKTYPEID"
        strSQL &= " and c.BIBTAG = d.TAGID "
        strSQL &= " and b.TYPEID <> '4'"
        strSQL &= " order by a.TYPEID, a.TAGID ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            ' Rows.Add fills cells by position, so the leading False (the unchecked box) and the
            ' seven values must stay in the grid's column order.
            dgvLinkBibTag.Rows.Add(False, dr("TYPEID").ToString, dr("TYPENAMEENG").ToString, _
                                   dr("TAGID").ToString, dr("TAGDETAILENG").ToString, _
                                   dr("LNKTYPEID").ToString, dr("BIBTAG").ToString, dr("TAGNAME").ToString)
        Next

    End Sub

    Private Sub LoadLinkTagArticle()

        dgvLinkArticleTag.Rows.Clear()

        strSQL = "select a.LNKTYPEID, a.TAGDETAILTHAI, a.TAGDETAILENG, a.TYPEID, a.TAGID, " & _
                 "b.TYPENAMETHAI, b.TYPENAMEENG, c.JNTAG, d.TAGNAME "
        ' Same shape as the bibliographic query, but links come from LIB_AUTHLINKTYPEJN and JNTAG
        ' is resolved against LIB_SRLJTAG.
        strSQL &= " from LIB_AUTHLINKTYPE a, LIB_AUTHTYPE b, LIB_AUTHLINKTYPEJN c, LIB_SRLJTAG d"
        strSQL &= " where a.TYPEID = b.TYPEID"
        strSQL &= " and a.LNKTYPEID = c.LNKTYPEID"
        strSQL &= " and c.JNTAG = d.TAGID "
        strSQL &= " and b.TYPEID <> '4'"
        strSQL &= " order by a.TYPEID, a.TAGID ASC"

        Dim db As New DbExecute
        dt = db.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            dgvLinkArticleTag.Rows.Add(False, dr("TYPEID").ToString, dr("TYPENAMEENG").ToString, _
                                       dr("TAGID").ToString, dr("TAGDETAILENG").ToString, _
                                       dr("LNKTYPEID").ToString, dr("JNTAG").ToString, dr("TAGNAME").ToString)
        Next

    End Sub

    Private Sub tsbNewCate_Click(sender As Object, e As EventArgs) Handles tsbNewCate.Click
        ' Insert mode passes "0" and blanks because there is no existing row. The grid reloads
        ' only when the dialog returns OK and its ReturnStatus is true, so a cancelled dialog
        ' leaves the grid as it was.
        Dim new_link As New AuthFrmManageLinkBib("bib", "insert", "0", "", "", "", "")
        If new_link.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If new_link.ReturnStatus Then LoadLinkTagBib()
        End If

    End Sub

    Private Sub dgvLinkBibTag_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLinkBibTag.CellClick
        ' A header click reports RowIndex -1 and has no row to act on.
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 is the check box, 8 is edit and 9 is delete. Clicks on any other column do
        ' nothing.
        Select Case dgvLinkBibTag.CurrentCell.ColumnIndex
            Case 0 'check box
                If dgvLinkBibTag.CurrentRow.Cells(0).Value Then
                    dgvLinkBibTag.CurrentRow.Cells(0).Value = False
                Else
                    dgvLinkBibTag.CurrentRow.Cells(0).Value = True
                End If
            Case 8  'edit
                ' The current row's stored ids and tag values are handed to the dialog in edit
                ' mode so it can locate and show the existing link.
                Dim edit_link As New AuthFrmManageLinkBib("bib", "edit", dgvLinkBibTag.CurrentRow.Cells("LnkTypeID").Value.ToString, _
                                                          dgvLinkBibTag.CurrentRow.Cells("LnkLinkID").Value.ToString, _
                                                          dgvLinkBibTag.CurrentRow.Cells("LnkAuthTag").Value.ToString, _
                                                          dgvLinkBibTag.CurrentRow.Cells("LnkBibTag").Value.ToString, _
                                                          dgvLinkBibTag.CurrentRow.Cells("LnkBibTagName").Value.ToString)
                If edit_link.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If edit_link.ReturnStatus Then LoadLinkTagBib()
                End If
            Case 9  'delete
                ' Answering No falls through doing nothing. Only Yes deletes and reloads.
                Dim ds As DialogResult = MessageBox.Show("Do you want to delete this control tag", "", MessageBoxButtons.YesNo)
                If ds = Windows.Forms.DialogResult.No Then
                ElseIf ds = Windows.Forms.DialogResult.Yes Then
                    DeleteControlTag("bib", dgvLinkBibTag.CurrentRow.Cells("LnkLinkID").Value.ToString, _
                                     dgvLinkBibTag.CurrentRow.Cells("LnkBibTag").Value.ToString)

                    LoadLinkTagBib()

                End If

        End Select

    End Sub

    ''' <summary>
    ''' The key is the link type id plus the tag, so only that one pair is removed and the link type
    ''' in LIB_AUTHLINKTYPE stays. For example, "bib" with ids 12 and 100 runs: delete from
    ''' LIB_AUTHLINKTYPEBIB where LNKTYPEID = '12' and BIBTAG = '100'.
    ''' </summary>
    Private Sub DeleteControlTag(manage_type As String, link_type_id As String, bib_tag As String)
        Select Case manage_type
            Case "bib"
                strSQL = "delete from LIB_AUTHLINKTYPEBIB"
                strSQL &= " where LNKTYPEID = '" & SqlText(link_type_id) & "'"
                strSQL &= " and BIBTAG = '" & SqlText(bib_tag) & "' "
            Case "article"
                strSQL = "delete from LIB_AUTHLINKTYPEJN"
                strSQL &= " where LNKTYPEID = '" & SqlText(link_type_id) & "'"
                strSQL &= " and JNTAG = '" & SqlText(bib_tag) & "' "
        End Select

        Dim db As New DbExecute
        db.Execute(strSQL)

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, turning O'Neil
    ''' into O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Sub tsbDelCate_Click(sender As Object, e As EventArgs) Handles tsbDelCate.Click
        ' Each checked row is deleted with its own statement. The grid reloads once at the end,
        ' and the message appears even when no row was checked.
        For Each dgvr As DataGridViewRow In dgvLinkBibTag.Rows
            If dgvr.Cells("LnkCheck").Value.ToString = True Then
                DeleteControlTag("bib", dgvr.Cells("LnkLinkID").Value.ToString, _
                                 dgvr.Cells("LnkBibTag").Value.ToString)
            End If
        Next
        MessageBox.Show("Delete Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadLinkTagBib()
    End Sub

    ''' <summary>
    ''' Article counterpart of tsbNewCate_Click; it reloads only the article grid.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim new_link As New AuthFrmManageLinkBib("article", "insert", "0", "", "", "", "")
        If new_link.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If new_link.ReturnStatus Then LoadLinkTagArticle()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Article counterpart of the bulk delete, reading the LnkJn-named cells.
        For Each dgvr As DataGridViewRow In dgvLinkArticleTag.Rows
            If dgvr.Cells("LnkJnCheck").Value.ToString = True Then
                DeleteControlTag("article", dgvr.Cells("LnkJnLinkID").Value.ToString, _
                                 dgvr.Cells("LnkJnBibTag").Value.ToString)
            End If
        Next
        MessageBox.Show("Delete Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadLinkTagArticle()

    End Sub

    Private Sub dgvLinkArticleTag_Click(sender As Object, e As EventArgs) Handles dgvLinkArticleTag.Click
        ' Click supplies no cell coordinates, so the mouse position is converted to grid
        ' coordinates and hit-tested. Clicks on headers or empty space exit before any column
        ' action.
        Dim pt As System.Drawing.Point = dgvLinkArticleTag.PointToClient(Control.MousePosition)
        If dgvLinkArticleTag.CurrentCell Is Nothing OrElse dgvLinkArticleTag.HitTest(pt.X, pt.Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        Select Case dgvLinkArticleTag.CurrentCell.ColumnIndex
            Case 0
                If dgvLinkArticleTag.CurrentRow.Cells(0).Value Then
                    dgvLinkArticleTag.CurrentRow.Cells(0).Value = False
                Else
                    dgvLinkArticleTag.CurrentRow.Cells(0).Value = True
                End If
            Case 8
                Dim edit_link As New AuthFrmManageLinkBib("article", "edit", dgvLinkArticleTag.CurrentRow.Cells("LnkJnTypeID").Value.ToString, _
                                                          dgvLinkArticleTag.CurrentRow.Cells("LnkJnLinkID").Value.ToString, _
                                                          dgvLinkArticleTag.CurrentRow.Cells("LnkJnAuthTag").Value.ToString, _
                                                          dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTag").Value.ToString, _
                                                          dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTagName").Value.ToString)
                If edit_link.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If edit_link.ReturnStatus Then LoadLinkTagArticle()
                End If
            Case 9
                ' Same confirmation as the bibliographic grid; only Yes deletes the article link
                ' and reloads.
                Dim ds As DialogResult = MessageBox.Show("Do you want to delete this control tag", "", MessageBoxButtons.YesNo)
                If ds = Windows.Forms.DialogResult.No Then
                ElseIf ds = Windows.Forms.DialogResult.Yes Then
                    DeleteControlTag("article", dgvLinkArticleTag.CurrentRow.Cells("LnkJnLinkID").Value.ToString, _
                                     dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTag").Value.ToString)
                    LoadLinkTagArticle()
                End If
        End Select
    End Sub

End Class
