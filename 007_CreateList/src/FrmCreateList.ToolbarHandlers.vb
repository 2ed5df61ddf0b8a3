' Toolbar handlers for the review-file part of the list-building form: saving, viewing records,
' exporting, editing and sorting. View builds a field list from the checked list-view items and a
' condition list from the statement grid, runs getDataFromSQL through Loading.Show, renames
' dtReview's columns and binds its sorted view to dgvRecord. Save and Save As each require that
' txtStatement still matches crlCurtStatement, that a name is given and that the grid has rows,
' then pass dtReview's column names to rvfUpdate or rvfSave. Export and sort work on a table taken
' from the grid's data source, and sort writes its reordered result back into dtReview, so both
' depend on View having bound dgvRecord first.
Imports BelsaVik
Imports BelsaVik.Library
Imports BelsaVik.LibConfig
Imports BelsaVik.FileType
Imports CrlFunction
Imports BelsaVik.ComboBoxs
Imports CreateList.CommonFunction.CommonFunction
Imports CreateList.CommonFunction.CommonFunction.ListType

Partial Public NotInheritable Class FrmCreateList
    Inherits _inheritForm

    '****************************************************************
    'Common
#Region "Review File"

#Region "Common"
#End Region

#Region "Header"

#End Region

#Region "Tool"

    'Save
    Private Sub tsbRvfSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRvfSave.Click

        ' An empty _rvfid means the review file has not been stored yet, so Save hands over to
        ' Save As, which repeats the same checks itself.
        If _rvfid = "" Then
            'Call Save As
            Call tsbRvfSaveAs_Click(Nothing, EventArgs.Empty)
            Exit Sub
        End If

        'check statment
        If crlCurtStatement <> txtStatement.Text Then
            ' Blocks the save when the statement text differs from crlCurtStatement, so a review
            ' file is not stored against a statement other than the last saved one.
            MessageBox.Show("กรุณาบันทึก Statement ก่อนบันทึก Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Check name
        If txtRvfName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A grid with no rows means View has not produced any records, so there is nothing to
        ' store.
        If dgvRecord.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบข้อมูลที่ต้องการสร้าง Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'rvfFieldList
        Dim rvfFieldList As New List(Of String)
        ' The field list starts with "ID" in place of dtReview's column 0, then adds columns 1
        ' onward by name. For example, a table with columns key, 245, 100 yields ID, 245, 100.
        ' After View, these names are the field IDs taken from fldChk.
        rvfFieldList.Add("ID")
        For i As Integer = 1 To dtReview.Columns.Count - 1
            rvfFieldList.Add(dtReview.Columns(i).ColumnName)
        Next

        ' Loading.Show runs rvfUpdate with the field list, and its result is used as a success
        ' flag. The panel is refreshed with CreateListPanel(False, True) only on success.
        Dim result = Loading.Show(AddressOf rvfUpdate, "Save a review file ...", rvfFieldList)
        If result Then
            MessageBox.Show("บันทึก Review file เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call CreateListPanel(False, True)
        End If
    End Sub
    'Save As
    Private Sub tsbRvfSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRvfSaveAs.Click

        'check statment
        If crlCurtStatement <> txtStatement.Text Then
            MessageBox.Show("กรุณาบันทึก Statement ก่อนบันทึก Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Check name
        If txtRvfName.Text.Trim = "" Then
            MessageBox.Show("กรุณาระบุชื่อ Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dgvRecord.Rows.Count = 0 Then
            MessageBox.Show("ไม่พบข้อมูลที่ต้องการสร้าง Review file", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'rvfFieldList
        Dim rvfFieldList As New List(Of String)
        rvfFieldList.Add("ID")
        For i As Integer = 1 To dtReview.Columns.Count - 1
            rvfFieldList.Add(dtReview.Columns(i).ColumnName)
        Next

        ' Same checks and field list as Save, but rvfSave is called in place of rvfUpdate.
        Dim result = Loading.Show(AddressOf rvfSave, "Save as a review file ...", rvfFieldList)
        If result Then
            MessageBox.Show("บันทึก Review file เรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call CreateListPanel(False, True)
        End If


    End Sub

    'View statement
    Private Sub tsbStmView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStmView.Click
        ' fldChk gets the ID from sub-item 0 of each checked item, and fldName gets a
        ' "table.field" label from sub-items 2 and 1. Both lists grow together, so index i of one
        ' matches index i of the other.
        Dim fldChk As New List(Of String)
        Dim fldName As New List(Of String)
        Dim stmList As New List(Of Statement)

        'colLst
        For Each fld As ListViewItem In lsvGen.CheckedItems
            fldChk.Add(fld.SubItems(0).Text)
            Dim name As String = fld.SubItems(2).Text & "." & fld.SubItems(1).Text
            fldName.Add(name)
        Next

        'Bibliographic
        If _listtypeid = CreateListType.Bibliographic Then
            ' Bibliographic lists append the leader, 008 and 007 selections after the general ones
            ' in that fixed order. The order matters because result columns are later renamed by
            ' position from fldChk.
            For Each fld As ListViewItem In lsvLdr.CheckedItems
                fldChk.Add(fld.SubItems(0).Text)
                Dim name As String = fld.SubItems(2).Text & "." & fld.SubItems(1).Text
                fldName.Add(name)
            Next
            For Each fld As ListViewItem In lsv008.CheckedItems
                fldChk.Add(fld.SubItems(0).Text)
                Dim name As String = fld.SubItems(2).Text & "." & fld.SubItems(1).Text
                fldName.Add(name)
            Next
            For Each fld As ListViewItem In lsv007.CheckedItems
                fldChk.Add(fld.SubItems(0).Text)
                Dim name As String = fld.SubItems(2).Text & "." & fld.SubItems(1).Text
                fldName.Add(name)
            Next
        End If

        If fldName.Count = 0 Then
            MessageBox.Show("กรุณาเลือกข้อมูลที่ต้องการแสดงผล", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'add condition
        Dim value1 As String
        Dim value2 As String
        ' EndEdit commits a cell still being edited, so the value read below is the one the user
        ' typed.
        dgvStatement.EndEdit()
        For Each stmRow As DataGridViewRow In dgvStatement.Rows
            ' Rows whose field cell has no Tag, such as the blank new row, are left out of the
            ' conditions.
            If stmRow.Cells(Me.ColField.Name).Tag Is Nothing Then
                Continue For
            End If

            ' When a hidden tag field is set, the configured subfield marker in both values is
            ' replaced by Chr(31), the ASCII unit separator. For example, if SubfieldCode were
            ' "$", the value "$aSmith" would become Chr(31) & "aSmith".
            If stmRow.Cells(Me.ColTagField.Name).Value IsNot Nothing Then
                Dim str1 As String = CStr(stmRow.Cells(Me.ColValue1.Name).FormattedValue)
                Dim str2 As String = CStr(stmRow.Cells(Me.ColValue2.Name).FormattedValue)
                value1 = str1.Replace(LibConfig.SubfieldCode, Chr(31))
                value2 = str2.Replace(LibConfig.SubfieldCode, Chr(31))

            ElseIf stmRow.Cells(Me.ColValue1.Name).ReadOnly Then
                ' A read-only value cell prefers its Tag over its displayed text and falls back to
                ' the formatted value only when no Tag is set.
                value1 = CStr(If(stmRow.Cells(Me.ColValue1.Name).Tag IsNot Nothing, stmRow.Cells(Me.ColValue1.Name).Tag, stmRow.Cells(Me.ColValue1.Name).FormattedValue))
                value2 = CStr(If(stmRow.Cells(Me.ColValue2.Name).Tag IsNot Nothing, stmRow.Cells(Me.ColValue2.Name).Tag, stmRow.Cells(Me.ColValue2.Name).FormattedValue))
            Else
                value1 = CStr(stmRow.Cells(Me.ColValue1.Name).FormattedValue)
                value2 = CStr(stmRow.Cells(Me.ColValue2.Name).FormattedValue)
            End If

            ' Type, field and condition are passed as the IDs held in cell Tags, while AndOr and
            ' Group are passed as their displayed text.
            stmList.Add(New Statement With {.AndOr = CStr(stmRow.Cells(ColBoolean.Name).FormattedValue), .TypeID = CStr(stmRow.Cells(ColType.Name).Tag), .FieldID = CStr(stmRow.Cells(ColField.Name).Tag), .CondID = CStr(stmRow.Cells(ColCond.Name).Tag), .Value1 = value1, .Value2 = value2, .Group = CStr(stmRow.Cells(ColGroup.Name).FormattedValue), .HiddenField = CStr(stmRow.Cells(ColTagField.Name).Value)})
        Next

        If stmList.Count = 0 Then
            MessageBox.Show("กรุณากำหนดเงื่อนไข", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' getDataFromSQL is run with the list type, the field labels and the conditions, and
        ' dtReview holds the rows it produces.
        Dim result = Loading.Show(AddressOf getDataFromSQL, "View records ...", _listtypeid, fldName, stmList)

        ' Column 0 is kept and columns 1 to n are renamed by position, so column i takes fldChk(i
        ' - 1). This relies on the result having one column per selected field, in fldName order.
        If CBool(result) AndAlso dtReview IsNot Nothing Then
            For i As Integer = 1 To dtReview.Columns.Count - 1
                dtReview.Columns(i).ColumnName = fldChk(i - 1)
            Next
        End If

        'for data grid view
        Dim dgvReview As DataView = Nothing
        ' When dtReview is Nothing, the grid is bound to Nothing and the total shows zero.
        If dtReview IsNot Nothing Then
            tslTotal.Text = "Total " & dtReview.Rows.Count.ToString("#,##0") & " record(s)"
            Call ReviewFilePanel(True)
            dgvReview = dtReview.DefaultView
            ' The default order is ascending on the first selected field, column 1.
            dgvReview.Sort = dtReview.Columns(1).ColumnName & " ASC"
        Else
            tslTotal.Text = "Total 0 record"
        End If
        dgvRecord.DataSource = dgvReview

        ' The second grid column is hidden. When the grid has only one column, there is no second
        ' column to hide.
        If dgvRecord.Columns.Count = 1 Then
            Exit Sub
        End If
        dgvRecord.Columns(1).Visible = False

    End Sub

    'Export
    Private Sub tsbRvfExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRvfExport.Click
        Dim result As Object = Nothing
        Dim sfdExcel As New SaveFileDialog
        sfdExcel.Filter = "Excel 97-2003 workbook|*.xls|CSV|*.csv|Exel Workbook|*.xlsx"
        sfdExcel.Title = "Save a Review File"


        Dim fileType As Integer
        Dim fileName As String = ""

        Dim dorlavexColLst As New List(Of String)
        Dim expColLst As New List(Of String)

        'Create data table for export
        dtoutput = New DataTable
        ' Export works on a separate table: a bound DataTable is copied, and a DataView is turned
        ' into a new table in its current sort order. Removing columns below therefore leaves the
        ' grid's source unchanged.
        If TypeOf dgvRecord.DataSource Is DataTable Then
            dtoutput = CType(dgvRecord.DataSource, DataTable).Copy
        Else
            dtoutput = CType(dgvRecord.DataSource, DataView).ToTable
        End If

        'add item to form export column
        For ic As Integer = 0 To dtoutput.Columns.Count - 1
            dorlavexColLst.Add(dtoutput.Columns(ic).ColumnName.ToString)
        Next
        'decoin column
        Dim frExpDorlavex As New FrmRvfExportCol(dorlavexColLst)
        'Show and check click ok  
        If frExpDorlavex.ShowDialog = Windows.Forms.DialogResult.OK Then
            expColLst = frExpDorlavex.expColList
        Else
            ' Cancelling the column picker ends the export before the save dialog is shown.
            Exit Sub
        End If

        'Remove column was out of expColLst
        Dim rmvCol As New List(Of String)
        ' Names are gathered first and removed in a second loop, because removing from Columns
        ' while enumerating it would throw.
        For Each col As DataColumn In dtoutput.Columns
            If Not expColLst.Contains(col.ColumnName) Then
                rmvCol.Add(col.ColumnName)
            End If
        Next

        For Each rrvCol As String In rmvCol
            dtoutput.Columns.Remove(rrvCol)
        Next
        '
        'Export
        If sfdExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileName = sfdExcel.FileName
            ' FilterIndex is 1-based and follows the filter string: 1 is .xls, 2 is .csv and 3 is
            ' .xlsx. Both Excel choices go to ExportEXCEL.
            fileType = sfdExcel.FilterIndex

            Select Case fileType
                Case 1
                    'Export to excel 
                    result = Loading.Show(AddressOf ExportEXCEL, "Export to Excel File ...", fileName)
                Case 2
                    Dim frmCSV As New FrmRvfSetCharExp
                    ' If the delimiter dialog is cancelled, rvfExpDelimitChar keeps its previous
                    ' value and the CSV export still runs.
                    If frmCSV.ShowDialog = Windows.Forms.DialogResult.OK Then
                        rvfExpDelimitChar = frmCSV.DelimitChar
                    End If
                    result = Loading.Show(AddressOf ExportCSV, "Export to CSV File ...", fileName)
                Case 3
                    'Export to excel 
                    result = Loading.Show(AddressOf ExportEXCEL, "Export to Excel File ...", fileName)
            End Select

        Else
            Exit Sub
        End If

        ' result stays Nothing when no case ran, and CBool(Nothing) is False, so no success
        ' message is shown.
        If CBool(result) Then
            Select Case fileType
                Case 1
                    MsgBox("ส่งออกไฟล์ Excel เสร็จสมบูรณ์", MsgBoxStyle.Information)
                Case 2
                    MsgBox("ส่งออกไฟล์ CSV เสร็จสมบูรณ์", MsgBoxStyle.Information)
                Case 3
                    MsgBox("ส่งออกไฟล์ Excel เสร็จสมบูรณ์", MsgBoxStyle.Information)
            End Select
        End If
    End Sub

    'Edit RVF
    Private Sub tsbRvfEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRvfEdit.Click
        If dgvRecord.CurrentCell Is Nothing Then
            Exit Sub
        End If
        ' Edit reuses the double-click handler with the current cell's column and row, passing
        ' Nothing as the sender.
        Call dgvRecord_CellDoubleClick(Nothing, New DataGridViewCellEventArgs(dgvRecord.CurrentCell.ColumnIndex, dgvRecord.CurrentCell.RowIndex))
        Exit Sub
    End Sub

    'reload condition 
    Private Sub dgvStatement_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvStatement.Sorted
        ' After a sort, any blank AND/OR cell is filled with cmsBool's first item. The row now at
        ' the top is then cleared, because the first condition has no connector to a previous one.
        For Each stmRow As DataGridViewRow In dgvStatement.Rows
            Dim andor As String = CStr(stmRow.Cells(Me.ColBoolean.Name).FormattedValue)
            If andor = "" Then
                stmRow.Cells(Me.ColBoolean.Name).Value = cmsBool.Items(0)
            End If
        Next
        dgvStatement.Rows(0).Cells(Me.ColBoolean.Name).Value = ""
    End Sub

    'Sort Review File
    Private Sub tsbRvfSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRvfSort.Click
        If dgvRecord.DataSource Is Nothing Then Exit Sub
        Try
            ' The cast assumes the grid is bound to a DataView, as View and the end of this
            ' handler leave it. Any failure is reported by the Catch below.
            Dim dt As DataTable = CType(dgvRecord.DataSource, DataView).ToTable()
            Dim frSort As FrmRvfSort
            Dim lstCol As New List(Of String)

            For Each col As DataColumn In dt.Columns
                lstCol.Add(col.ColumnName)
            Next

            frSort = New FrmRvfSort(lstCol)

            'display to dataview
            If frSort.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim getSortCol As List(Of String) = frSort.getSortCol
                Dim idColName As String = dt.Columns(0).ColumnName
                'set order in columns 
                For c As Integer = 0 To getSortCol.Count - 1
                    ' Moving each chosen sort column to ordinal c puts the sort columns first, in
                    ' the order they were picked. Unpicked columns keep their relative order
                    ' behind them. The ID column is then put back at ordinal 0.
                    dt.Columns(getSortCol.Item(c)).SetOrdinal(c)
                Next
                ' The ID column's name is captured before reordering, and the column is moved back
                ' to ordinal 0. For example, with ID, A, B, C and picks C then B, the loop gives
                ' C, B, ID, A, and this line turns it into ID, C, B, A.
                dt.Columns(idColName).SetOrdinal(0)
                'sort in dataview
                'Sort each position 
                Dim dv As DataView = dt.DefaultView
                ' getSortData from the sort dialog is used as the DataView sort expression.
                dv.Sort = frSort.getSortData
                ' After binding, dtReview is replaced by a table made from this sorted view, so
                ' later saves and exports see the new column order and row order.
                dgvRecord.DataSource = dv

                'set col position in datagridview
                For Each colDgv As DataGridViewColumn In dgvRecord.Columns
                    If getSortCol.Contains(colDgv.Name) Then
                        ' Chosen sort columns are shown at display positions 1, 2 and so on in
                        ' pick order, while grid column 0 is held at position 0.
                        colDgv.DisplayIndex = getSortCol.IndexOf(colDgv.Name) + 1
                    Else
                        'but order checkbox must by index 0
                        If colDgv.Index = 0 Then
                            colDgv.DisplayIndex = 0
                        End If
                    End If
                Next
                'input to table imageview 
                dtReview = CType(dgvRecord.DataSource, DataView).ToTable()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


#End Region

End Class
