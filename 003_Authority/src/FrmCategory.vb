' Manages a three-level hierarchy of categories, sub-categories and the subject records linked to
' them, shown in three grids that fill from left to right. Clicking a category name stores
' CategoryID and CategoryName and loads that category's sub-categories. Clicking a sub-category
' name stores SubCategoryID and loads the subjects tied to it through LIB_AUTHLINKCATE. Those
' selection fields are the shared state that later loads, searches, inserts and deletes read, so a
' category must be chosen before sub-category actions reach the intended parent. Deletes remove
' rows in SQL from the link rows upward, dialog forms handle insert, edit and view, and a grid is
' reloaded only when a dialog returns OK with ReturnStatus True.
Imports BelsaVik.Database
Public Class FrmCategory

#Region "Declaration"
    ''' <summary>
    ''' strSQL and dt are shared by every query in the form, and each load, search or delete check
    ''' overwrites them, so no method can rely on dt keeping its rows after another query runs.
    ''' </summary>
    Dim strSQL As String = ""
    Dim dt As DataTable

    ''' <summary>
    ''' Selection state set by the name-cell clicks and cleared by Load_Category; the sub-category
    ''' and subject loads, inserts and deletes all read these fields rather than the grids.
    ''' </summary>
    Dim CategoryID As String
    Dim CategoryName As String
    Dim SubCategoryID As String
    Dim subCategoryName As String

    ''' <summary>
    ''' Prompt texts filled by Refresh; the delete handlers build their confirmation messages from
    ''' them, and the category prompts are edited in place when they are pluralized.
    ''' </summary>
    Private Alert_Delete_Cate1, Alert_Delete_Cate2, Alert_Delete_Cate3, Alert_Delete_Cate4 As String
    Private Alert_Delete_Sub_Cate1, Alert_Delete_Sub_Cate2, Alert_Delete_Sub_Cate3 As String
    Private Alert_Check_Delete, Alert_Delete_Subject As String
    Dim dict As Dictionary(Of String, String)
#End Region

#Region "Overrides Sub"
    ''' <summary>
    ''' Reloads every caption, tooltip, column header and prompt through getMessage. Load_Category
    ''' calls it, so each full reload also restores the alert fields to their loaded text and undoes
    ''' any pluralizing done by the category delete prompt.
    ''' </summary>
    Public Overrides Sub Refresh()
        grpxbLevel1.Text = getMessage("หมวดหมู่")
        grpxbLevel2.Text = getMessage("หมวดหมู่ย่อย")
        grpSubject.Text = getMessage("หัวเรื่อง")

        tslSearch1.Text = getMessage("สืบค้น")
        tslSearch2.Text = getMessage("สืบค้น")
        tslSearch3.Text = getMessage("สืบค้น")
        lblCategory1.Text = getMessage("หมวดหมู่")
        lblCategory2.Text = getMessage("หมวดหมู่")
        lblSubCategory.Text = getMessage("หมวดหมู่ย่อย")

        tsbNewCate.ToolTipText = getMessage("เพิ่มหมวดหมู่")
        tsbDelCate.ToolTipText = getMessage("ลบหมวดหมู่")
        tsbNewSubCate.ToolTipText = getMessage("เพิ่มหมวดหมู่ย่อย")
        tsbDelSubCate.ToolTipText = getMessage("ลบหมวดหมู่ย่อย")
        tsbNewSubject.ToolTipText = getMessage("เพิ่มหัวเรื่อง")
        tsbDelSubject.ToolTipText = getMessage("ลบหัวเรื่อง")

        tsbSearchCate.ToolTipText = getMessage("สืบค้น")
        tsbSearchSubCate.ToolTipText = getMessage("สืบค้น")
        tsbSearchSubject.ToolTipText = getMessage("สืบค้น")

        tsbShowAll1.ToolTipText = getMessage("แสดงทั้งหมด")
        tsbShowAll2.ToolTipText = getMessage("แสดงทั้งหมด")
        ToolStripButton1.ToolTipText = getMessage("แสดงทั้งหมด")

        dgvCategory.Columns("cate_name").HeaderText = getMessage("ชื่อหมวดหมู่")
        dgvGroup.Columns("group_name").HeaderText = getMessage("ชื่อหมวดหมู่ย่อย")
        dgvSubject.Columns("subject_detail").HeaderText = getMessage("หัวเรื่อง")

        Alert_Delete_Cate1 = getMessage("หมวดหมู่ที่ต้องการลบมีหมวดหมู่ย่อยจำนวน")
        Alert_Delete_Cate2 = getMessage("หมวดหมู่ ซึ่งจะถูกลบไปด้วย คุณต้องการยืนยันที่จะลบรายการดังกล่าวหรือไม่")
        ' The '$$$' placeholder is replaced with the category name just before the prompt is
        ' shown.
        Alert_Delete_Cate3 = getMessage("คุณต้องการลบหมวดหมู่ '$$$' ใช่หรือไม่")

        ' Here '$$$' is replaced with the number of linked subjects, not with a name.
        Alert_Delete_Sub_Cate1 = getMessage("หมวดหมู่ย่อยที่ต้องการลบมีหัวเรื่องจำนวน $$$ หัวเรื่อง ซึ่งจะถูกลบไปด้วย คุณต้องการยืนยันที่จะลบรายการดังกล่าวหรือไม่")
        Alert_Delete_Sub_Cate2 = getMessage("คุณต้องการลบหมวดหมู่ย่อย '$$$' ใช่หรือไม่")

        Alert_Check_Delete = getMessage("กรูณาเลือกรายการที่ต้องการลบ")
        Alert_Delete_Cate4 = getMessage("การลบหมวดหมู่ที่เลือกระบบจะลบหมวดหมู่ย่อย และหัวเรื่องที่เชื่อมโยงกับหมวดหมู่ดังกล่าวโดยอัตโนมัติ คุณต้องการยืนยันที่จะลบรายการหรือไม่")
        Alert_Delete_Sub_Cate3 = getMessage("การลบหมวดหมู่ย่อยที่เลือกระบบจะลบหัวเรื่องที่เชื่อมโยงกับหมวดหมู่ย่อยดังกล่าวโดยอัตโนมัติ คุณต้องการยืนยันที่จะลบรายการหรือไม่")

        Alert_Delete_Subject = getMessage("คุณต้องการยืนยันที่จะลบรายการที่เลือกใช่หรือไม่")
    End Sub
#End Region

#Region "Subroutine"

    ''' <summary>
    ''' Full reset: after refreshing captions it empties all three grids, labels and selection
    ''' fields, then loads the active categories again.
    ''' </summary>
    Public Sub Load_Category()
        Call Refresh()
        ' Clearing the lower grids together with the selection fields means no sub-category or
        ' subject stays on screen for a category that is no longer selected.
        dgvCategory.Rows.Clear()
        dgvGroup.Rows.Clear()
        dgvSubject.Rows.Clear()
        lblSubCateName.Text = ""
        lblCateName1.Text = ""
        lblSubCateName1.Text = ""
        CategoryID = ""
        CategoryName = ""
        SubCategoryID = ""
        subCategoryName = ""
        strSQL = "select CATEID, CATENAMETHAI, CATENAMEENG"
        strSQL &= " from LIB_AUTHCATEGORY"
        ' Only categories whose CATESTATUS is '1' are listed, and Search_Category applies the same
        ' filter.
        strSQL &= " where CATESTATUS = '1'"
        strSQL &= " order by CATENAMETHAI ASC"
        Dim ca As New DbExecute
        dt = ca.GetRows(strSQL, Nothing)

        For Each dr As DataRow In dt.Rows
            ' Each row is added as checkbox False, id, then Thai name; the click handlers depend
            ' on this order, with column 0 as the checkbox, 1 as the id and 2 as the name. The
            ' English name is read but not shown.
            dgvCategory.Rows.Add(New Object() {False, dr("CATEID").ToString, dr("CATENAMETHAI").ToString})

        Next
    End Sub

    ''' <summary>
    ''' Searching empties the sub-category and subject grids and their labels too, because the
    ''' category they belonged to may no longer appear in the results.
    ''' </summary>
    Public Sub Search_Category(ByVal search_word As String)
        dgvCategory.Rows.Clear()

        dgvGroup.Rows.Clear()  'สืบค้นหมวดหมู่ใหญ่ ข้อมูลตารางหมวดหมู่ใหญ่ จะหายไป ดังนั้นหมวดหมู่ย่อยต้องหายไปด้วย
        lblSubCateName.Text = ""
        dgvSubject.Rows.Clear()

        lblCateName1.Text = ""     'สืบค้นหมวดหมู่ใหญ่ ดังนั้นชื่อหมวดหมู่ใหญ่และย่อยในหัวเรื่องหัวหายไป
        lblSubCateName1.Text = ""

        ' An empty search word falls back to Load_Category, which also clears the selection
        ' fields.
        If search_word <> "" Then

            strSQL = "select CATEID, CATENAMETHAI, CATENAMEENG"
            strSQL &= " from LIB_AUTHCATEGORY"
            strSQL &= " where CATESTATUS = '1'"
            ' The match ignores case and can hit either the Thai or the English name. Single
            ' quotes are doubled so the term stays inside the SQL literal; for example O'Neil
            ' becomes o''neil.
            strSQL &= " and (lower(CATENAMETHAI) like '%" & search_word.ToLower.Replace("'", "''") & "%' "
            strSQL &= " or lower(CATENAMEENG) like '%" & search_word.ToLower.Replace("'", "''") & "%') "
            strSQL &= " order by lower(CATENAMETHAI) ASC"
            Dim sc As New DbExecute
            dt = sc.GetRows(strSQL)

            For Each dr As DataRow In dt.Rows
                dgvCategory.Rows.Add(New Object() {False, dr("CATEID").ToString, dr("CATENAMETHAI").ToString})
            Next

        Else
            Call Load_Category()

        End If

    End Sub

    ''' <summary>
    ''' Lists the sub-categories of the CategoryID field. It clears the subject grid and its labels,
    ''' but it does not reset SubCategoryID.
    ''' </summary>
    Public Sub Load_SubCategory()

        dgvGroup.Rows.Clear()
        dgvSubject.Rows.Clear()

        lblCateName1.Text = ""
        lblSubCateName1.Text = ""

        strSQL = "select CATEGRPID, CATEGRPNAMETHAI, CATEGRPNAMEENG, CATEGRPDESC, CATEGRPSTATUS, CATEID "
        strSQL &= " from LIB_AUTHCATEGROUP"
        ' Unlike the category list, there is no status filter here, so sub-categories of every
        ' status are shown.
        strSQL &= " where CATEID = '" & Replace(CategoryID, "'", "''") & "'"
        strSQL &= " order by CATEGRPNAMETHAI ASC"

        Dim sc As New DbExecute
        dt = sc.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            dgvGroup.Rows.Add(New Object() {False, dr("CATEGRPID").ToString, dr("CATEGRPNAMETHAI").ToString})
        Next
    End Sub

    ''' <summary>
    ''' The parent id is passed in; every caller passes CategoryID, so a search only looks inside
    ''' the selected category.
    ''' </summary>
    Public Sub Search_SubCategory(ByVal search_word As String, ByVal category_id As String)
        dgvGroup.Rows.Clear()
        dgvSubject.Rows.Clear()

        lblCateName1.Text = ""     'โหลดชื่อหมวดหมู่ใหญ่ให้ว่าง
        lblSubCateName1.Text = ""  'โหลดชื่อหมวดหมู่ใหญ่ย่อยให้ว่าง

        If search_word <> "" Then

            strSQL = "select CATEGRPID, CATEGRPNAMETHAI, CATEGRPNAMEENG, CATEGRPDESC, CATEGRPSTATUS, CATEID "
            strSQL &= " from LIB_AUTHCATEGROUP"
            strSQL &= " where CATEID = '" & Replace(category_id, "'", "''") & "'"
            strSQL &= " and (lower(CATEGRPNAMETHAI) like '%" & search_word.ToLower.Replace("'", "''") & "%'"
            strSQL &= " or lower(CATEGRPNAMEENG) like '%" & search_word.ToLower.Replace("'", "''") & "%')"
            strSQL &= " order by lower(CATEGRPNAMETHAI) ASC"

            Dim ssc As New DbExecute
            dt = ssc.GetRows(strSQL)

            For Each dr As DataRow In dt.Rows
                dgvGroup.Rows.Add(New Object() {False, dr("CATEGRPID").ToString, dr("CATEGRPNAMETHAI").ToString})
            Next
        Else

            Call Load_SubCategory()
        End If

    End Sub

    ''' <summary>
    ''' Subjects are found in two steps: the subquery collects the AUTHIDs linked to SubCategoryID,
    ''' and the outer query reads their display text from LIB_AUTHMAIN.
    ''' </summary>
    Public Sub Load_Subject()

        dgvSubject.Rows.Clear()

        strSQL = "select AUTHID, AUTHVIEWOPAC "
        strSQL &= " from LIB_AUTHMAIN "
        strSQL &= " where AUTHID in ("
        strSQL &= " select AUTHID from LIB_AUTHLINKCATE "
        strSQL &= " where CATEGRPID = '" & Replace(SubCategoryID, "'", "''") & "')"
        strSQL &= " order by AUTHVIEWOPAC ASC"
        Dim su As New DbExecute
        dt = su.GetRows(strSQL)

        For Each dr As DataRow In dt.Rows
            dgvSubject.Rows.Add(New Object() {False, dr("AUTHID").ToString, dr("AUTHVIEWOPAC").ToString})
        Next

    End Sub

    Public Sub Search_Subject(ByVal search_word As String, ByVal sub_cate_id As String)
        dgvSubject.Rows.Clear()

        If search_word <> "" Then

            strSQL = "select AUTHID, AUTHVIEWOPAC "
            strSQL &= " from LIB_AUTHMAIN "
            strSQL &= " where AUTHID in ("
            strSQL &= " select AUTHID from LIB_AUTHLINKCATE "
            strSQL &= " where CATEGRPID = '" & Replace(sub_cate_id, "'", "''") & "')"
            ' Spaces are stripped from both sides before comparing, so "Thai History" becomes
            ' "thaihistory" and still matches a stored "THAI  HISTORY" once that value is
            ' lowercased and its spaces are removed.
            strSQL &= " and lower(replace(AUTHVIEWOPAC,' ','')) like '%" & search_word.ToLower.Replace(" ", "").ToString.Replace("'", "''") & "%'"
            strSQL &= " order by lower(AUTHVIEWOPAC) ASC"

            Dim ss As New DbExecute
            dt = ss.GetRows(strSQL)

            For Each dr As DataRow In dt.Rows
                dgvSubject.Rows.Add(New Object() {False, dr("AUTHID").ToString, dr("AUTHVIEWOPAC").ToString})
            Next
        Else
            ' An empty search word reloads every subject of the selected sub-category.
            Call Load_Subject()
        End If
    End Sub

    Private Sub FrmCategory_Shown(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    'กด new cate


    Private Sub tsbNewCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewCate.Click
        ' Insert mode gets an empty id; the grid is rebuilt only when the dialog closes with OK
        ' and reports a change.
        Dim fmc As New FrmManageCate("insert", "")
        If fmc.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fmc.ReturnStatus = True Then
                Call Load_Category()
            End If
        End If
    End Sub
    'คลิกกดที่ cate ช่องสถานะ

    Private Sub dgvCategory_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCategory.CellClick
        ' Clicks are dispatched by column: 3 opens the editor, 2 selects the category, 4 deletes
        ' it, and 0 toggles the checkbox.
        If dgvCategory.CurrentCell.ColumnIndex = 3 Then
            Dim fmc As New FrmManageCate("edit", dgvCategory.CurrentRow.Cells(1).Value.ToString) 'ส่ง id ปัจจุบันไป
            If fmc.ShowDialog = Windows.Forms.DialogResult.OK Then
                If fmc.ReturnStatus = True Then
                    Call Load_Category()
                End If
            End If

            'กดที่ชื่อ cate เพื่อให้ขึ้นมาชื่อ cate ด้านขวา เพื่อกด new sub cate
        ElseIf dgvCategory.CurrentCell.ColumnIndex = 2 Then
            CategoryID = dgvCategory.CurrentRow.Cells("cate_id").Value.ToString
            CategoryName = dgvCategory.CurrentRow.Cells("cate_name").Value.ToString
            lblSubCateName.Text = CategoryName  'show ชื่อ cate เหมือน label

            ' Load_SubCategory fills the middle grid from the CategoryID just stored, so the two
            ' assignments above must come first.
            Call Load_SubCategory()

            ' Clearing SubCategoryID before Load_Subject keeps the subject grid from still showing
            ' the subjects of a sub-category under the previous category.
            SubCategoryID = ""      'หลักจากกดหมวดหมู่ใหญ่ ถ้าหมวดหมู่ใหญ่ยังมีโครงหัวเรื่องที่มีหมวดหมู่ย่อย ของเดิม ยังทำงานต่อในด้านขวา
            lblCateName1.Text = ""
            lblSubCateName1.Text = ""
            Call Load_Subject()

            'ลบ
        ElseIf dgvCategory.CurrentCell.ColumnIndex = 4 Then
            ' Counts the sub-categories under this category to decide between the cascade warning
            ' and the simple name prompt.
            strSQL = "select CATEGRPID from LIB_AUTHCATEGROUP"
            strSQL &= " where CATEID = '" & dgvCategory.CurrentRow.Cells("cate_id").Value.ToString.Replace("'", "''") & "'"
            Dim sc As New DbExecute
            dt = sc.GetRows(strSQL)

            If dt.Rows.Count > 0 Then
                If dt.Rows.Count > 1 Then
                    ' The prompt fields themselves are edited, and the singular branch undoes the
                    ' plural wording, so consecutive deletes each show the right form. For
                    ' example, with 3 sub-categories " is" becomes " are" and 3 is placed between
                    ' the two prompt parts. The replacements have no effect when the loaded text
                    ' lacks these English words.
                    Alert_Delete_Cate1 = Alert_Delete_Cate1.Replace(" is", " are").ToString.Replace("sub category", "sub categories").ToString
                    Alert_Delete_Cate2 = Alert_Delete_Cate2.Replace("that", "these").ToString.Replace("sub category", "sub categories").ToString
                Else
                    Alert_Delete_Cate1 = Alert_Delete_Cate1.Replace(" are", " is").ToString.Replace("sub categories", "sub category").ToString
                    Alert_Delete_Cate2 = Alert_Delete_Cate2.Replace("these", "that").ToString.Replace("sub categories", "sub category").ToString
                End If

                Dim result = MessageBox.Show(Alert_Delete_Cate1 & dt.Rows.Count.ToString & Alert_Delete_Cate2, "", MessageBoxButtons.YesNo)

                If result = DialogResult.No Then
                    Exit Sub
                ElseIf result = DialogResult.Yes Then
                    ' Load_Category afterwards rebuilds every grid, clears the selection and,
                    ' through Refresh, restores the prompt text.
                    Call DeleteCategory(dgvCategory.CurrentRow.Cells("cate_id").Value.ToString)

                    Call Load_Category()
                End If
            Else
                Dim result = MessageBox.Show(Alert_Delete_Cate3.Replace("$$$", dgvCategory.CurrentRow.Cells("cate_name").Value.ToString).ToString, "", MessageBoxButtons.YesNo)

                If result = DialogResult.No Then
                    Exit Sub
                ElseIf result = DialogResult.Yes Then
                    Call DeleteCategory(dgvCategory.CurrentRow.Cells("cate_id").Value.ToString)

                    Call Load_Category()
                End If
            End If

        ElseIf dgvCategory.CurrentCell.ColumnIndex = 0 Then
            ' Column 0 is toggled by hand on each click; CBool reads the current cell value as a
            ' Boolean.
            If CBool(dgvCategory.CurrentRow.Cells(0).Value) = False Then
                dgvCategory.CurrentRow.Cells(0).Value = True

            Else
                dgvCategory.CurrentRow.Cells(0).Value = False
            End If
        End If

    End Sub
    'ลบ
    Sub DeleteCategory(ByVal cate_id As String)

        ' Link rows go first because the subquery finds them through LIB_AUTHCATEGROUP; deleting
        ' the sub-categories first would leave those links unmatched.
        strSQL = "delete from LIB_AUTHLINKCATE"
        strSQL &= " where CATEGRPID in ("
        strSQL &= " select CATEGRPID from LIB_AUTHCATEGROUP"
        strSQL &= " where CATEID = '" & Replace(cate_id, "'", "''") & "')"

        Dim sc As New DbExecute
        ' The same DbExecute instance is reused later for the final category delete.
        sc.Execute(strSQL)

        dgvSubject.Rows.Clear()

        ' Sub-categories are removed before the category row itself, which is deleted last.
        strSQL = "delete from LIB_AUTHCATEGROUP"
        strSQL &= " where CATEID = '" & Replace(cate_id, "'", "''") & "' "
        Dim sca As New DbExecute
        sca.Execute(strSQL)
        dgvGroup.Rows.Clear()
        strSQL = "delete from LIB_AUTHCATEGORY"
        strSQL &= " where CATEID = '" & Replace(cate_id, "'", "''") & "'"

        sc.Execute(strSQL)

    End Sub

    'กดสองครั้ง อ่านอย่างเดียว
    Private Sub dgvCategory_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCategory.CellDoubleClick
        ' Double-click opens the category in view mode; the grid reloads only if the dialog
        ' reports a change.
        Dim fmc As New FrmManageCate("view", dgvCategory.CurrentRow.Cells(1).Value.ToString)
        If fmc.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fmc.ReturnStatus = True Then
                Call Load_Category()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The header checkbox sets every row's checkbox to its own state; the toolbar delete buttons
    ''' read these values.
    ''' </summary>
    Private Sub cbCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCategory.CheckedChanged
        If cbCategory.Checked = True Then
            For Each row As DataGridViewRow In dgvCategory.Rows
                row.Cells(0).Value = True
            Next row
        Else
            For Each row As DataGridViewRow In dgvCategory.Rows
                row.Cells(0).Value = False
            Next row
        End If
    End Sub

    Private Sub cbSubCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubCategory.CheckedChanged
        If cbSubCategory.Checked = True Then
            For Each row As DataGridViewRow In dgvGroup.Rows
                row.Cells(0).Value = True
            Next row
        Else
            For Each row As DataGridViewRow In dgvGroup.Rows
                row.Cells(0).Value = False
            Next row
        End If
    End Sub

    Private Sub cbSubject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubject.CheckedChanged
        If cbSubject.Checked = True Then
            For Each row As DataGridViewRow In dgvSubject.Rows
                row.Cells(0).Value = True
            Next row
        Else
            For Each row As DataGridViewRow In dgvSubject.Rows
                row.Cells(0).Value = False
            Next row
        End If
    End Sub

    Private Sub tsbNewSubCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewSubCate.Click
        ' The selected category is passed as the parent of the new sub-category, so CategoryID
        ' must already be set by a name click.
        Dim fms As New FrmManageSubCate("insert", "", CategoryID, CategoryName)
        If fms.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fms.ReturnStatus = True Then
                Call Load_SubCategory()
            End If
        End If

    End Sub

    Private Sub dgvGroup_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroup.CellClick
        If dgvGroup.CurrentCell.ColumnIndex = 3 Then
            Dim fms As New FrmManageSubCate("edit", dgvGroup.CurrentRow.Cells(1).Value.ToString, CategoryID, CategoryName)
            If fms.ShowDialog = Windows.Forms.DialogResult.OK Then
                If fms.ReturnStatus = True Then
                    Call Load_SubCategory()
                End If
            End If

        ElseIf dgvGroup.CurrentCell.ColumnIndex = 2 Then

            ' Stores the sub-category selection that Load_Subject, the subject search and the
            ' subject dialogs read, then shows its subjects.
            lblCateName1.Text = CategoryName
            subCategoryName = dgvGroup.CurrentRow.Cells("group_name").Value.ToString
            lblSubCateName1.Text = dgvGroup.CurrentRow.Cells("group_name").Value.ToString
            SubCategoryID = dgvGroup.CurrentRow.Cells("group_id").Value.ToString
            Call Load_Subject()

        ElseIf dgvGroup.CurrentCell.ColumnIndex = 4 Then
            ' Counts the subjects linked to this sub-category to choose which prompt to show.
            strSQL = "select AUTHID from LIB_AUTHLINKCATE"
            strSQL &= " where CATEGRPID = '" & dgvGroup.CurrentRow.Cells("group_id").Value.ToString.Replace("'", "''") & "' "
            Dim sct As New DbExecute
            dt = sct.GetRows(strSQL)

            If dt.Rows.Count > 0 Then
                ' Works on a local copy, so Alert_Delete_Sub_Cate1 keeps its '$$$' placeholder for
                ' the next delete. With 2 linked subjects the wording is pluralized and '$$$'
                ' becomes "2".
                Dim msgSubCate As String = Alert_Delete_Sub_Cate1
                If dt.Rows.Count > 1 Then
                    msgSubCate = msgSubCate.Replace(" is ", " are ").Replace("sub category", "sub categories").Replace("subject", "subjects").Replace("that", "these").ToString
                End If
                msgSubCate = msgSubCate.Replace("$$$", dt.Rows.Count.ToString).ToString

                Dim result = MessageBox.Show(msgSubCate, "", MessageBoxButtons.YesNo)

                If result = DialogResult.No Then
                    Exit Sub
                ElseIf result = DialogResult.Yes Then
                    ' DeleteSubCate matches on CategoryID, which is set while this grid shows that
                    ' category's sub-categories.
                    Call DeleteSubCate(dgvGroup.CurrentRow.Cells("group_id").Value.ToString)
                    Call Load_SubCategory()

                End If
            Else
                Dim result = MessageBox.Show(Alert_Delete_Sub_Cate2.Replace("$$$", dgvGroup.CurrentRow.Cells("group_name").Value.ToString).ToString, "", MessageBoxButtons.YesNo)

                If result = DialogResult.No Then
                    Exit Sub
                ElseIf result = DialogResult.Yes Then
                    Call DeleteSubCate(dgvGroup.CurrentRow.Cells("group_id").Value.ToString)
                    Call Load_SubCategory()
                End If

            End If

        ElseIf dgvGroup.CurrentCell.ColumnIndex = 0 Then
            If CBool(dgvGroup.CurrentRow.Cells(0).Value) = False Then
                dgvGroup.CurrentRow.Cells(0).Value = True

            Else
                dgvGroup.CurrentRow.Cells(0).Value = False
            End If


        End If
    End Sub

    ''' <summary>
    ''' Shows every subject of the selected sub-category again after a search.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Call Load_Subject()
    End Sub

    ''' <summary>
    ''' Removes the sub-category's subject links, refreshes the subject grid, then deletes the
    ''' sub-category row only where it belongs to CategoryID, so the selected category must be its
    ''' parent.
    ''' </summary>
    Sub DeleteSubCate(ByVal sub_cate_id As String)
        strSQL = "delete from LIB_AUTHLINKCATE"
        strSQL &= " where CATEGRPID = '" & Replace(sub_cate_id, "'", "''") & "' "
        Dim ctgs As New DbExecute
        ctgs.Execute(strSQL)
        Call Load_Subject()

        strSQL = "delete from LIB_AUTHCATEGROUP"
        strSQL &= " where CATEID = '" & Replace(CategoryID, "'", "''") & "' "
        strSQL &= " and CATEGRPID = '" & Replace(sub_cate_id, "'", "''") & "' "
        Dim ct As New DbExecute
        ct.Execute(strSQL)

    End Sub

    Private Sub dgvGroup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroup.CellDoubleClick
        Dim fms As New FrmManageSubCate("view", dgvGroup.CurrentRow.Cells(1).Value.ToString, CategoryID, CategoryName)
        If fms.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fms.ReturnStatus = True Then
                Call Load_SubCategory()
            End If
        End If
    End Sub

    Private Sub tsbNewSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewSubject.Click
        ' Passes all four selection values, so the subject dialog knows which category and
        ' sub-category the new link belongs to.
        Dim fms As New FrmManageSubject("view", CategoryID, CategoryName, SubCategoryID, subCategoryName)
        If fms.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fms.ReturnStatus = True Then
                Call Load_Subject()
            End If

        End If

    End Sub

    Private Sub dgvSubject_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubject.CellClick
        ' Column 4 removes this subject's link to the selected sub-category at once and reloads
        ' the list; column 0 toggles the checkbox.
        If dgvSubject.CurrentCell.ColumnIndex = 4 Then

            Call DeleteSubject(dgvSubject.CurrentRow.Cells("subject_id").Value.ToString, SubCategoryID)
            Call Load_Subject()
        ElseIf dgvSubject.CurrentCell.ColumnIndex = 0 Then
            If CBool(dgvSubject.CurrentRow.Cells(0).Value) = False Then
                dgvSubject.CurrentRow.Cells(0).Value = True

            Else
                dgvSubject.CurrentRow.Cells(0).Value = False
            End If
        End If


    End Sub
    ''' <summary>
    ''' Only the link row in LIB_AUTHLINKCATE is deleted, matched on the SubCategoryID field and the
    ''' subject id; the LIB_AUTHMAIN record itself is left in place.
    ''' </summary>
    Sub DeleteSubject(ByVal subject_id As String, ByVal sub_category_id As String)
        strSQL = "delete from LIB_AUTHLINKCATE "
        strSQL &= " where CATEGRPID = '" & Replace(SubCategoryID, "'", "''") & "'"
        strSQL &= " and AUTHID = '" & Replace(subject_id, "'", "''") & "' "

        Dim sub_cate As New DbExecute
        sub_cate.Execute(strSQL)
    End Sub
#End Region

    'ลบ cate ที่ติ๊ก checkbox
    Private Sub tsbDelCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelCate.Click
        ' First pass: warns and stops if no row is checked, before any confirmation is asked.
        Dim isCheck As Boolean = False
        For Each row As DataGridViewRow In dgvCategory.Rows
            ' The cell value is compared as text with True, so a value of "True" counts as
            ' checked.
            If row.Cells(0).Value.ToString = True Then
                isCheck = True
            End If
        Next
        If isCheck = False Then


            MessageBox.Show(Alert_Check_Delete, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim result = MessageBox.Show(Alert_Delete_Cate4, "", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                Exit Sub

            ElseIf result = DialogResult.Yes Then
                ' Each checked category is deleted in turn, and the grid is rebuilt only once
                ' after the loop.
                For Each row As DataGridViewRow In dgvCategory.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        Call DeleteCategory(row.Cells("cate_id").Value.ToString)
                    End If

                Next

                Call Load_Category()
            End If
        End If

    End Sub
    'ลบ sub

    Private Sub tsbDelSubCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelSubCate.Click
        Dim isCheck As Boolean = False

        For Each rot As DataGridViewRow In dgvGroup.Rows
            If rot.Cells(0).Value.ToString = True Then
                isCheck = True

            End If
        Next

        If isCheck = False Then


            MessageBox.Show(Alert_Check_Delete, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim result = MessageBox.Show(Alert_Delete_Sub_Cate3, "", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                Exit Sub

            ElseIf result = DialogResult.Yes Then
                For Each row As DataGridViewRow In dgvGroup.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        ' Each checked sub-category is removed together with its subject links;
                        ' all of them are matched against the current CategoryID.
                        Call DeleteSubCate(row.Cells("group_id").Value.ToString)
                    End If

                Next

                Call Load_SubCategory()
            End If
        End If

    End Sub

    Private Sub tsbDelSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelSubject.Click
        Dim isCheck As Boolean = False

        For Each rot As DataGridViewRow In dgvSubject.Rows
            If rot.Cells(0).Value.ToString = True Then
                isCheck = True

            End If
        Next

        If isCheck = False Then


            MessageBox.Show(Alert_Check_Delete, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else

            Dim result = MessageBox.Show(Alert_Delete_Subject, "", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                Exit Sub

            ElseIf result = DialogResult.Yes Then
                For Each row As DataGridViewRow In dgvSubject.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        ' Each checked subject loses its link to the selected sub-category, and
                        ' the list reloads once at the end.
                        Call DeleteSubject(row.Cells("subject_id").Value.ToString, SubCategoryID)
                    End If

                Next

                Call Load_Subject()
            End If
        End If

    End Sub

    Private Sub tsbSearchCate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchCate.Click
        ' The toolbar button and the Enter key both run the same search on the box's text.
        Search_Category(SearchCateBox.Text)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchSubCate.Click
        Search_SubCategory(SearchSubCateBox.Text, CategoryID)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchSubject.Click
        Search_Subject(SearchSubjectBox.Text, SubCategoryID)
    End Sub

    Private Sub dgvSubject_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubject.CellDoubleClick
        ' Opens the subject record in "auth" mode; the dialog result is not used.
        Dim sca As New FrmShowControlRec("auth", dgvSubject.CurrentRow.Cells("subject_id").Value.ToString, "")
        If sca.ShowDialog = System.Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub FrmCategory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the category grid when the form first loads; the other grids stay empty until a
        ' selection is made.
        Call Load_Category()

    End Sub


    Private Sub SearchCateBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchCateBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Search_Category(SearchCateBox.Text)
        End If

    End Sub

    ''' <summary>
    ''' Show-all goes through the full reset, so any selected category and its grids are cleared
    ''' too.
    ''' </summary>
    Private Sub tsbShowAll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowAll1.Click
        Call Load_Category()
    End Sub

    Private Sub SearchSubCateBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchSubCateBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Search_SubCategory(SearchSubCateBox.Text, CategoryID)
        End If
    End Sub

    Private Sub SearchSubjectBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchSubjectBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Search_Subject(SearchSubjectBox.Text, SubCategoryID)
        End If
    End Sub

    Private Sub tsbShowAll2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowAll2.Click
        ' Lists every sub-category of the selected category again after a search.
        Call Load_SubCategory()
    End Sub


End Class
