''' <summary>
''' One patron reference list (patron types, prefixes, agencies, positions, faculties, programs,
''' lines, education levels) as the FrmPO* list windows show it: the rows its class lists, a tick
''' box per row, edit and deactivate buttons per row, and a toolbar to add, deactivate the ticked
''' rows, print the list (FrmPOMemberDoc) and reload. Adding, viewing (double click) and editing
''' open the list's own dialog in mode 1, 2 or 3; deactivating hands the ids to the class's
''' Delete function, which sets their status to 0.
''' </summary>
Public Class UcPOList
    Inherits UserControl

    Private ReadOnly tsList As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly tsbAdd As New ToolStripButton With {.Name = "tsbAdd", .Image = My.Resources.Add24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbDelete As New ToolStripButton With {.Name = "tsbDelete", .Image = My.Resources.Delete24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbPrint As New ToolStripButton With {.Name = "tsbPrint", .Image = My.Resources.Print24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbRefresh As New ToolStripButton With {.Name = "tsbRefresh", .Image = My.Resources.ReFresh24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly lblCount As New ToolStripLabel With {.Alignment = ToolStripItemAlignment.Right}
    Friend ReadOnly dgvList As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .BackgroundColor = Color.White, .Name = "dgvList"}
    Private ReadOnly colChk As New DataGridViewCheckBoxColumn With {.Name = "colChk", .HeaderText = "", .FillWeight = 8}
    Private ReadOnly colEdit As New DataGridViewImageColumn With {.Name = "colEdit", .HeaderText = "", .Image = My.Resources.GridEdit16, .FillWeight = 6}
    Private ReadOnly colDel As New DataGridViewImageColumn With {.Name = "colDel", .HeaderText = "", .Image = My.Resources.GridDelete16, .FillWeight = 6}

    Private ReadOnly keyColumn As String
    Private ReadOnly statusColumn As String
    Private ReadOnly reportType As String
    Private ReadOnly caption As String
    Private ReadOnly loadRows As Func(Of DataTable)
    Private ReadOnly openDialog As Func(Of String, Integer, Form)
    Private ReadOnly deleteRows As Func(Of List(Of String), Boolean)
    Private rows As DataTable

    ''' <param name="caption">What the list holds, as the messages name it.</param>
    ''' <param name="columns">The columns shown: field name and header text, in order.</param>
    ''' <param name="reportType">The FrmPOMemberDoc report of this list.</param>
    Public Sub New(ByVal caption As String, ByVal keyColumn As String, ByVal statusColumn As String, ByVal reportType As String,
                   ByVal columns As String(,), ByVal loadRows As Func(Of DataTable), ByVal openDialog As Func(Of String, Integer, Form),
                   ByVal deleteRows As Func(Of List(Of String), Boolean))
        Me.caption = caption
        Me.keyColumn = keyColumn
        Me.statusColumn = statusColumn
        Me.reportType = reportType
        Me.loadRows = loadRows
        Me.openDialog = openDialog
        Me.deleteRows = deleteRows
        Dock = DockStyle.Fill
        tsbAdd.Text = MessageLanguage.getMessage(GetType(UcPOList), "เพิ่ม")
        tsbDelete.Text = MessageLanguage.getMessage(GetType(UcPOList), "ยกเลิกการใช้งาน")
        tsbPrint.Text = MessageLanguage.getMessage(GetType(UcPOList), "พิมพ์")
        tsbRefresh.Text = MessageLanguage.getMessage(GetType(UcPOList), "แสดงข้อมูลใหม่")
        tsList.Items.AddRange({tsbAdd, tsbDelete, tsbPrint, tsbRefresh, lblCount})
        dgvList.Columns.Add(colChk)
        For i As Integer = 0 To columns.GetLength(0) - 1
            dgvList.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "col" & columns(i, 0), .DataPropertyName = columns(i, 0),
                                .HeaderText = MessageLanguage.getMessage(GetType(UcPOList), columns(i, 1)), .ReadOnly = True})
        Next
        dgvList.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "colStatus", .HeaderText = MessageLanguage.getMessage(GetType(UcPOList), "สถานะ"), .ReadOnly = True, .FillWeight = 30})
        dgvList.Columns.Add(colEdit)
        dgvList.Columns.Add(colDel)
        Controls.Add(dgvList)
        Controls.Add(tsList)
        AddHandler tsbAdd.Click, Sub() OpenAndReload("", 1)
        AddHandler tsbRefresh.Click, Sub() LoadList()
        AddHandler tsbDelete.Click, AddressOf DeleteTicked
        AddHandler tsbPrint.Click, AddressOf PrintList
        AddHandler dgvList.CellClick, AddressOf dgvList_CellClick
        AddHandler dgvList.CellDoubleClick, AddressOf dgvList_CellDoubleClick
    End Sub

    ''' <summary>Reads the list again from its class.</summary>
    Public Sub LoadList()
        rows = loadRows()
        If rows Is Nothing Then rows = New DataTable
        dgvList.Rows.Clear()
        For Each r As DataRow In rows.Rows
            Dim i = dgvList.Rows.Add()
            With dgvList.Rows(i)
                For Each c As DataGridViewColumn In dgvList.Columns
                    If c.DataPropertyName <> "" AndAlso rows.Columns.Contains(c.DataPropertyName) Then .Cells(c.Index).Value = r(c.DataPropertyName).ToString
                Next
                .Cells("colStatus").Value = If(r(statusColumn).ToString = "0", MessageLanguage.getMessage(GetType(UcPOList), "ยกเลิก"), MessageLanguage.getMessage(GetType(UcPOList), "ใช้งาน"))
                .Tag = r(keyColumn).ToString
            End With
        Next
        lblCount.Text = MessageLanguage.getMessage(GetType(UcPOList), "{0}ทั้งหมด {1} รายการ", caption, rows.Rows.Count.ToString("#,##0"))
    End Sub

    Private Sub OpenAndReload(ByVal id As String, ByVal mode As Integer)
        Using f As Form = openDialog(id, mode)
            If f.ShowDialog(Me) = DialogResult.OK Then LoadList()
        End Using
    End Sub

    Private Sub dgvList_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Return
        Dim id As String = CStr(dgvList.Rows(e.RowIndex).Tag)
        If e.ColumnIndex = colEdit.Index Then
            OpenAndReload(id, 3)
        ElseIf e.ColumnIndex = colDel.Index Then
            DeleteIds(New List(Of String) From {id})
        End If
    End Sub

    Private Sub dgvList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex = colEdit.Index OrElse e.ColumnIndex = colDel.Index OrElse e.ColumnIndex = colChk.Index Then Return
        OpenAndReload(CStr(dgvList.Rows(e.RowIndex).Tag), 2)
    End Sub

    Private Sub DeleteTicked(sender As Object, e As EventArgs)
        dgvList.EndEdit()
        Dim ids = (From r As DataGridViewRow In dgvList.Rows Where CBool(r.Cells(colChk.Index).Value) Select CStr(r.Tag)).ToList
        If ids.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(UcPOList), "กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        DeleteIds(ids)
    End Sub

    Private Sub DeleteIds(ByVal ids As List(Of String))
        If MessageBox.Show(MessageLanguage.getMessage(GetType(UcPOList), "ท่านต้องการยกเลิกการใช้งาน{0}จำนวน {1} รายการ ใช่หรือไม่", caption, ids.Count),
                           "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        If deleteRows(ids) Then LoadList()
    End Sub

    Private Sub PrintList(sender As Object, e As EventArgs)
        If rows Is Nothing OrElse rows.Rows.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(GetType(UcPOList), "ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Using f As New FrmPOMemberDoc(reportType, rows)
            f.WindowState = FormWindowState.Maximized
            f.ShowDialog(Me)
        End Using
    End Sub
End Class
