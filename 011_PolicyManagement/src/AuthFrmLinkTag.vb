' Shows and maintains links between authority record tags and the tags of two other record kinds,
' one grid backed by LIB_AUTHLINKTYPEBIB and one by LIB_AUTHLINKTYPEJN. On load and after each
' change, LoadLinkTagBib or LoadLinkTagArticle clears its grid and refills it from a four-table
' join, so the grids are rebuilt from the database rather than patched in place. Adding and
' editing go through the AuthFrmManageLinkBib dialog, which is told the kind ("bib" or "article")
' and the mode, and the grid reloads only when that dialog returns OK and reports success. Single
' and checked-row deletes all pass through DeleteControlTag, which runs one DELETE per link. The
' class-level strSQL and dt are shared scratch state that the loaders and the delete routine
' overwrite on each call.
Imports BelsaVik.Database

Public Class AuthFrmLinkTag
    Implements BelsaVik.ItfAuthority

    ''' <summary>
    ''' Scratch SQL text shared by both loaders and DeleteControlTag; each of them assigns it fresh
    ''' before appending, so no query depends on what a previous call left here.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Holds the result of whichever loader ran last; it is only read inside the loader that filled
    ''' it.
    ''' </summary>
    Dim dt As DataTable

    Public ReadOnly Property getForm As Windows.Forms.Form Implements BelsaVik.ItfAuthority.getForm
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' The setter discards the value, so this form keeps no reference to the panel it is hosted in.
    ''' </summary>
    Public WriteOnly Property ParentPanel As Windows.Forms.Panel Implements BelsaVik.ItfAuthority.ParentPanel
        Set(ByVal value As Windows.Forms.Panel)
        End Set
    End Property

    ''' <summary>
    ''' Load sets only the title and fills both grids; column headers and tooltips get their
    ''' captions when Refresh runs.
    ''' </summary>
    Private Sub AuthFrmLinkTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblTitle.Text = getMessage("ตั้งค่าการเชื่อมต่อระเบียนหลักฐาน")
        LoadLinkTagBib()
        LoadLinkTagArticle()

    End Sub

    ''' <summary>
    ''' Replaces the base Refresh rather than extending it: it reapplies localized captions through
    ''' getMessage to the title, group boxes, grid headers and toolbar tooltips, and looks columns
    ''' up by name, so renaming a designer column breaks this method.
    ''' </summary>
    Public Overrides Sub Refresh()
        lblTitle.Text = getMessage("ตั้งค่าการเชื่อมต่อระเบียนหลักฐาน")
        grpLinkBib.Text = getMessage("ข้อมูลเชื่อมโยง")
        grpLinkArticle.Text = getMessage("ข้อมูลเชื่อมโยง")

        dgvLinkBibTag.Columns("LnkType").HeaderText = getMessage("ประเภท")
        dgvLinkBibTag.Columns("LnkAuthTag").HeaderText = getMessage("ฟิลด์ระเบียนหลักฐาน")
        dgvLinkBibTag.Columns("LnkAuthTagName").HeaderText = getMessage("ชื่อเขตข้อมูลระเบียนหลักฐาน")
        dgvLinkBibTag.Columns("LnkBibTag").HeaderText = getMessage("ฟิลด์ระเบียนบรรณานุกรม")
        dgvLinkBibTag.Columns("LnkBibTagName").HeaderText = getMessage("ชื่อเขตข้อมูลระเบียนบรรณานุกรม")


        tsbNewCate.ToolTipText = getMessage("เพิ่ม")
        tsbDelCate.ToolTipText = getMessage("ลบ")

        dgvLinkArticleTag.Columns("LnkJnType").HeaderText = getMessage("ประเภท")
        dgvLinkArticleTag.Columns("LnkJnAuthTag").HeaderText = getMessage("ฟิลด์ระเบียนหลักฐาน")
        dgvLinkArticleTag.Columns("LnkJnAuthTagName").HeaderText = getMessage("ชื่อเขตข้อมูลระเบียนหลักฐาน")
        dgvLinkArticleTag.Columns("LnkJnBibTag").HeaderText = getMessage("ฟิลด์ระเบียนบรรณานุกรม")
        dgvLinkArticleTag.Columns("LnkJnBibTagName").HeaderText = getMessage("ชื่อเขตข้อมูลระเบียนบรรณานุกรม")

        tsbAddLinkArticle.ToolTipText = getMessage("เพิ่ม")
        tsbDelLinkArticle.ToolTipText = getMessage("ลบ")

    End Sub


    Private Sub LoadLinkTagBib()

        ' Rows are cleared first so that a reload after an add, edit or delete shows the current
        ' table state without duplicates.
        dgvLinkBibTag.Rows.Clear()
        ' Joins the link type, its authority type, the linked tag and that tag's name; links whose
        ' tag has no LIB_BIBTAG row do not appear, and authority type '4' is left out entirely.
        strSQL = "select a.LNKTYPEID, a.TAGDETAILTHAI, a.TAGDETAILENG, a.TYPEID, a.TAGID, b.TYPENAMETHAI, b.TYPENAMEENG, c.BIBTAG, d.TAGNAME "
        strSQL &= " from LIB_AUTHLINKTYPE a, LIB_AUTHTYPE b, LIB_AUTHLINKTYPEBIB c, LIB_BIBTAG d"
        strSQL &= " where a.TYPEID = b.TYPEID"
        strSQL &= " and a.LNKTYPEID = c.LNKTYPEID"
        strSQL &= " and c.BIBTAG = d.TAGID "
        strSQL &= " and b.TYPEID <> '4'"
        strSQL &= " order by a.TYPEID, a.TAGID ASC"

        Dim execute As New DbExecute
        dt = execute.GetRows(strSQL)

        ' Values are added by position, so the designer column order must be: check flag (starting
        ' False), type id, type name, authority tag id, tag detail, link type id, linked tag, tag
        ' name. Columns 8 and 9 get no value here and act as the edit and delete cells handled on
        ' click.
        For Each dr As DataRow In dt.Rows
            dgvLinkBibTag.Rows.Add(False, dr("TYPEID").ToString, dr("TYPENAMEENG").ToString, _
                                dr("TAGID").ToString, dr("TAGDETAILENG").ToString, dr("LNKTYPEID").ToString, dr("BIBTAG").ToString, dr("TAGNAME").ToString)

        Next
    End Sub
    Private Sub LoadLinkTagArticle()

        dgvLinkArticleTag.Rows.Clear()
        ' Same join shape as the bib query, but through LIB_AUTHLINKTYPEJN and LIB_SRLJTAG, with
        ' the linked tag read from JNTAG.
        strSQL = "select a.LNKTYPEID, a.TAGDETAILTHAI, a.TAGDETAILENG, a.TYPEID, a.TAGID, b.TYPENAMETHAI, b.TYPENAMEENG, c.JNTAG, d.TAGNAME "
        strSQL &= " from LIB_AUTHLINKTYPE a, LIB_AUTHTYPE b, LIB_AUTHLINKTYPEJN c, LIB_SRLJTAG d"
        strSQL &= " where a.TYPEID = b.TYPEID"
        strSQL &= " and a.LNKTYPEID = c.LNKTYPEID"
        strSQL &= " and c.JNTAG = d.TAGID "
        strSQL &= " and b.TYPEID <> '4'"
        strSQL &= " order by a.TYPEID, a.TAGID ASC"

        Dim execute As New DbExecute
        dt = execute.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            dgvLinkArticleTag.Rows.Add(False, dr("TYPEID").ToString, dr("TYPENAMEENG").ToString, _
                                dr("TAGID").ToString, dr("TAGDETAILENG").ToString, dr("LNKTYPEID").ToString, dr("JNTAG").ToString, dr("TAGNAME").ToString)

        Next
    End Sub
    Private Sub tsbNewCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewCate.Click

        ' Insert mode passes "0" as the type id and empty strings for the rest; the grid reloads
        ' only if the dialog returns OK and its ReturnStatus is True, so a cancel or failed save
        ' leaves the grid as it was.
        Dim frm As New AuthFrmManageLinkBib("bib", "insert", "0", "", "", "", "")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.ReturnStatus Then
                LoadLinkTagBib()
            End If
        End If
    End Sub

    Private Sub dgvLinkBibTag_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkBibTag.CellClick
        If dgvLinkBibTag.CurrentCell Is Nothing Then Exit Sub
        ' Column 0 is a manually toggled check flag used by the bulk delete; column 8 opens the
        ' edit dialog; column 9 deletes the clicked row's link.
        Select Case dgvLinkBibTag.CurrentCell.ColumnIndex
            Case 0
                ' CBool of an unset (Nothing) value is False, so a cell with no value becomes True
                ' on its first click.
                If CBool(dgvLinkBibTag.CurrentRow.Cells(0).Value) = False Then
                    dgvLinkBibTag.CurrentRow.Cells(0).Value = True
                Else
                    dgvLinkBibTag.CurrentRow.Cells(0).Value = False
                End If
            Case 8
                ' The edit dialog receives the row's type id, link type id, authority tag, linked
                ' tag and that tag's name, read from the current row by column name.
                Dim frm As New AuthFrmManageLinkBib("bib", "edit", dgvLinkBibTag.CurrentRow.Cells("LnkTypeID").Value.ToString, _
                                                 dgvLinkBibTag.CurrentRow.Cells("LnkLinkID").Value.ToString, _
                                                dgvLinkBibTag.CurrentRow.Cells("LnkAuthTag").Value.ToString, _
                                                dgvLinkBibTag.CurrentRow.Cells("LnkBibTag").Value.ToString, _
                                                dgvLinkBibTag.CurrentRow.Cells("LnkBibTagName").Value.ToString)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frm.ReturnStatus Then
                        LoadLinkTagBib()
                    End If
                End If
            Case 9
                ' Any answer other than Yes leaves the data unchanged; on Yes, the row's LnkLinkID
                ' cell is passed as the LNKTYPEID key and LnkBibTag as the tag, and the grid is
                ' reloaded.
                Dim result As DialogResult = MessageBox.Show("Do you want to delete this control tag", "", MessageBoxButtons.YesNo)
                If result = DialogResult.No Then
                Else
                    If result = DialogResult.Yes Then
                        DeleteControlTag("bib", dgvLinkBibTag.CurrentRow.Cells("LnkLinkID").Value.ToString, _
                                          dgvLinkBibTag.CurrentRow.Cells("LnkBibTag").Value.ToString)
                        LoadLinkTagBib()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Deletes one link row, identified by link type id plus tag; manage_type picks the table and
    ''' tag column ("bib" uses BIBTAG, "article" uses JNTAG), so for articles bib_tag carries the
    ''' journal tag.
    ''' </summary>
    Private Sub DeleteControlTag(ByVal manage_type As String, ByVal link_type_id As String, ByVal bib_tag As String)
        Select Case manage_type
            Case "bib"
                strSQL = "delete from LIB_AUTHLINKTYPEBIB"
                ' Replace doubles each single quote so the value stays inside its quoted SQL
                ' literal; for example, O'X becomes 'O''X'.
                strSQL &= " where LNKTYPEID = '" & Replace(link_type_id, "'", "''") & "'"
                strSQL &= " and BIBTAG = '" & Replace(bib_tag, "'", "''") & "' "
            Case "article"
                strSQL = "delete from LIB_AUTHLINKTYPEJN"
                strSQL &= " where LNKTYPEID = '" & Replace(link_type_id, "'", "''") & "'"
                strSQL &= " and JNTAG = '" & Replace(bib_tag, "'", "''") & "' "
        End Select

        Dim execute As New DbExecute
        execute.Execute(strSQL)

    End Sub
    Private Sub tsbDelCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelCate.Click

        Dim result As DialogResult = MessageBox.Show(getMessage("ยืนยันเพื่อลบข้อมูลเชื่อมโยงที่เลือก"), "", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
        Else
            If result = DialogResult.Yes Then

                ' EndEdit commits a check box still being edited, so the current row's latest
                ' check state is what the loop reads.
                dgvLinkBibTag.EndEdit()
                For Each dgvr As DataGridViewRow In dgvLinkBibTag.Rows
                    ' Value.ToString yields "True" or "False" for the check cells filled by the
                    ' loaders, and CBool turns that back into a Boolean.
                    If CBool(dgvr.Cells("LnkCheck").Value.ToString) = True Then
                        DeleteControlTag("bib", dgvr.Cells("LnkLinkID").Value.ToString, dgvr.Cells("LnkBibTag").Value.ToString)
                    End If

                Next
                ' The completion message and reload follow even when no row was checked and
                ' nothing was deleted.
                MessageBox.Show("การลบรายการเสร็จสิ้น", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                LoadLinkTagBib()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same article insert dialog as tsbAddLinkArticle_Click and reloads under the same
    ''' conditions.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim frm As New AuthFrmManageLinkBib("article", "insert", "0", "", "", "", "")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.ReturnStatus Then
                LoadLinkTagArticle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every checked article link right away, with no confirmation prompt, then shows a
    ''' fixed English message and reloads.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        For Each dgvr As DataGridViewRow In dgvLinkArticleTag.Rows
            If CBool(dgvr.Cells("LnkJnCheck").Value.ToString) = True Then
                DeleteControlTag("article", dgvr.Cells("LnkJnLinkID").Value.ToString, dgvr.Cells("LnkJnBibTag").Value.ToString)
            End If

        Next
        MessageBox.Show("Delete Complete", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        LoadLinkTagArticle()
    End Sub

    ''' <summary>
    ''' Handles Click rather than CellClick; only a click on a cell acts, on the cell that is then
    ''' current.
    ''' </summary>
    Private Sub dgvLinkArticleTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvLinkArticleTag.Click
        If dgvLinkArticleTag.CurrentCell Is Nothing Then Exit Sub
        ' The mouse position is in screen coordinates and must be converted to the grid's client
        ' coordinates before HitTest can tell a cell from a header or empty area.
        Dim pt As System.Drawing.Point = dgvLinkArticleTag.PointToClient(Control.MousePosition)
        If dgvLinkArticleTag.HitTest(pt.X, pt.Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        Select Case dgvLinkArticleTag.CurrentCell.ColumnIndex
            Case 0
                If CBool(dgvLinkArticleTag.CurrentRow.Cells(0).Value) = False Then
                    dgvLinkArticleTag.CurrentRow.Cells(0).Value = True
                Else
                    dgvLinkArticleTag.CurrentRow.Cells(0).Value = False
                End If
            Case 8
                ' Mirrors the bib edit case, reading the LnkJn* columns and opening the dialog in
                ' "article" mode.
                Dim frm As New AuthFrmManageLinkBib("article", "edit", dgvLinkArticleTag.CurrentRow.Cells("LnkJnTypeID").Value.ToString, _
                                                 dgvLinkArticleTag.CurrentRow.Cells("LnkJnLinkID").Value.ToString, _
                                                dgvLinkArticleTag.CurrentRow.Cells("LnkJnAuthTag").Value.ToString, _
                                                dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTag").Value.ToString, _
                                                dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTagName").Value.ToString)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frm.ReturnStatus Then
                        LoadLinkTagArticle()
                    End If
                End If
            Case 9
                ' On Yes, LnkJnLinkID is passed as the LNKTYPEID key and LnkJnBibTag as the JNTAG
                ' value to delete; any other answer does nothing.
                Dim result As DialogResult = MessageBox.Show("Do you want to delete this control tag", "", MessageBoxButtons.YesNo)
                If result = DialogResult.No Then
                Else
                    If result = DialogResult.Yes Then
                        DeleteControlTag("article", dgvLinkArticleTag.CurrentRow.Cells("LnkJnLinkID").Value.ToString, _
                                          dgvLinkArticleTag.CurrentRow.Cells("LnkJnBibTag").Value.ToString)
                        LoadLinkTagArticle()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The grid reloads only when the dialog both returns OK and reports ReturnStatus True.
    ''' </summary>
    Private Sub tsbAddLinkArticle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddLinkArticle.Click
        Dim frm As New AuthFrmManageLinkBib("article", "insert", "0", "", "", "", "")
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.ReturnStatus Then
                LoadLinkTagArticle()
            End If
        End If
    End Sub

    Private Sub tsbDelLinkArticle_Click(sender As Object, e As EventArgs) Handles tsbDelLinkArticle.Click
        Dim result As DialogResult = MessageBox.Show(getMessage("ยืนยันเพื่อลบข้อมูลเชื่อมโยงที่เลือก"), "", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
        Else
            If result = DialogResult.Yes Then

                ' Commits a pending check box edit before the loop so that the current row's
                ' change is seen, matching tsbDelCate_Click for the bib grid.
                dgvLinkArticleTag.EndEdit()
                For Each dgvr As DataGridViewRow In dgvLinkArticleTag.Rows
                    If CBool(dgvr.Cells("LnkJnCheck").Value.ToString) = True Then
                        DeleteControlTag("article", dgvr.Cells("LnkJnLinkID").Value.ToString, dgvr.Cells("LnkJnBibTag").Value.ToString)
                    End If

                Next
                ' Reported after the loop whether or not any rows were checked; the reload then
                ' shows what remains in LIB_AUTHLINKTYPEJN.
                MessageBox.Show("การลบรายการเสร็จสิ้น", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                LoadLinkTagArticle()

            End If
        End If
    End Sub
End Class
