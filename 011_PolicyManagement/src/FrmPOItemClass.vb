' Lists item classes from lib_itemclass in a paged grid, with a name and hold-flag filter and add,
' edit and delete actions. Every action (paging, filtering, clearing, saving in FrmItemClass,
' deleting) ends by calling loadItemClass, which rebuilds the grid from the shared pageNo, perPage
' and filterSQL fields. loadItemClass first counts rows to get totalRecord and pageMax, then
' fetches only the current page's rows. The filter dialog writes filterSQL and lastResult, and
' each WHERE clause reads filterSQL.
Imports BelsaVik.Database
Public Class FrmPOItemClass
    Inherits BelsaVik._inheritForm
    Const formID As Integer = 18

#Region "Main"
    Private strSQL As String = ""
    ''' <summary>
    ''' Replaces the check column's header cell so one header checkbox can toggle the row
    ''' checkboxes; loadItemClass unchecks it after each reload.
    ''' </summary>
    Private cbHeader As BelsaVik.DatagridViewCheckBoxHeader

    Private totalRecord As Integer = 0
    ''' <summary>
    ''' One-based current page; loadItemClass lowers it to pageMax when the filtered count shrinks.
    ''' </summary>
    Private pageNo As Integer = 1
    Private pageMax As Integer = 1
    Private perPage As Integer = 15

    ''' <summary>
    ''' Filter dialog inputs from the last confirmed filter: index 0 is the name text, index 1 the
    ''' combo text.
    ''' </summary>
    Private lastResult As String()

    ''' <summary>
    ''' SQL condition without the WHERE keyword, shared by the count and page queries; empty means
    ''' no filter.
    ''' </summary>
    Private filterSQL As String = ""
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cbHeader = New BelsaVik.DatagridViewCheckBoxHeader
        ' The header cell must be swapped before the first load so it is in place when rows
        ' arrive.
        ColIChk.HeaderCell = cbHeader

        loadItemClass()
    End Sub

    Public Overrides Sub Refresh()
        ' Rebuilds the total label from the cached totalRecord without querying the database
        ' again.
        lblItemClass.Text = getMessage("ประเภททรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

#Region "Function"
    ''' <summary>
    ''' Runs a count query and then a page query with the same filter, so the total, the page bounds
    ''' and the rows agree. Error codes use 1 as the method number, with step 1 for the count and
    ''' step 2 for the page query.
    ''' </summary>
    Private Sub loadItemClass()
        Dim strError As String = ""
        Dim db As New DbExecute

        dgvItemClass.Rows.Clear()

        tsbIAdd.Enabled = True
        tsbIDel.Enabled = False

        ' Query
        strSQL = "select count(itemclassid) from lib_itemclass "
        If filterSQL <> "" Then
            strSQL &= "where " & filterSQL
        End If
        Dim strCount As String = db.GetResult(strSQL)
        strError = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' A failed count returns before this point, so totalRecord keeps its previous value.
        totalRecord = CInt(strCount)

        '--- คำนวณจำนวน page ---
        pageMax = CInt(Math.Ceiling(totalRecord / perPage))
        ' With zero matching rows the ceiling is 0, so it is raised to 1. That keeps page 1 valid
        ' and the row range at 1 to 15.
        If pageMax = 0 Then pageMax = 1
        If pageMax < pageNo Then pageNo = pageMax

        'Query Data

        strSQL = "select * from ("
        ' Oracle-style paging: rownum is numbered over the already sorted inner query, and the
        ' outer query then keeps one slice of it.
        strSQL &= "select rownum as myrow, a.* from ("

        strSQL &= "select itemclassid, itemclassname, cirmaxdaycheckout, holdflag from lib_itemclass "
        If filterSQL <> "" Then
            strSQL &= "where " & filterSQL
        End If
        ' Rows with a null name sort as a single space, which puts them ahead of named rows.
        strSQL &= "order by lower(nvl(itemclassname, ' '))) a) "

        ' Example: 31 rows give pageMax = ceiling(31/15) = 3, and page 3 selects myrow 31 to 45,
        ' so it shows one row.
        strSQL &= "where myrow between " & ((pageNo - 1) * perPage + 1) & " and " & (pageNo * perPage)
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            strError = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 1, "2") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        For Each dr As DataRow In dt.Rows
            dgvItemClass.Rows.Add(1)
            With dgvItemClass.Rows(dgvItemClass.Rows.Count - 1)
                .Cells("ColIName").Value = dr("itemclassname").ToString
                .Cells("ColIMax").Value = dr("cirmaxdaycheckout").ToString
                ' Only a holdflag of "1" shows the first label; any other value, including null,
                ' shows the second.
                .Cells("ColIHold").Value = IIf(dr("holdflag").ToString = "1", getMessage("จองได้"), getMessage("จองไม่ได้")).ToString
                .Cells("ColIID").Value = dr("itemclassid").ToString

            End With
        Next
        tstPageNo.Text = pageNo.ToString("#,##0")
        tslAllPage.Text = "/ " & pageMax.ToString("#,##0")
        ' The disabled buttons are what keep Navigate_Click from moving pageNo outside 1..pageMax.
        tsbFirst.Enabled = pageNo > 1
        tsbPrev.Enabled = pageNo > 1
        tsbNext.Enabled = pageNo < pageMax
        tsbLast.Enabled = pageNo < pageMax

        tsbIDel.Enabled = dgvItemClass.Rows.Count > 0

        cbHeader.CheckState = False

        lblItemClass.Text = getMessage("ประเภททรัพยากรทั้งหมด {0} รายการ", totalRecord.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Takes item class IDs mapped to display names. Each ID is checked separately: a class still
    ''' used by active items is skipped with a message, and a failed count query stops the whole
    ''' batch. A failed delete shows its error and moves on to the next ID.
    ''' </summary>
    Private Sub deleteItemClass(ByVal arItemClass As Dictionary(Of String, String))
        Dim db As New DbExecute
        Dim strError As String = ""

        For Each kp As KeyValuePair(Of String, String) In arItemClass
            ' เช็คว่าถูกใช้งานอยู่หรือไม่
            strSQL = "select count(itemid) cnt from lib_item where itemclassid='" & kp.Key.Replace("'", "''") & "' and controlstatus='1' "
            Dim cnt As String = db.GetResult(strSQL)
            ' An empty result with no error text falls through and the delete still runs.
            If cnt = "" Then
                strError = db.GetError
                If strError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "1") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            ElseIf cnt > "0" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "2") & vbNewLine & getMessage("ประเภททรัพยากร ""{0}"" มีการใช้งานอยู่ ไม่สามารถลบได้", kp.Value), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Continue For
            End If

            ' ทำการลบข้อมูล lib_itemclass
            strSQL = "delete from lib_itemclass where itemclassid='" & kp.Key.Replace("'", "''") & "'"
            If db.Execute(strSQL) = 0 Then
                strError = db.GetError
                If strError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 2, "3") & vbNewLine & strError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

        Next
    End Sub
#End Region

#Region "Event & Navigate"

    Private Sub tsbIAdd_Click(sender As Object, e As EventArgs) Handles tsbIAdd.Click
        Dim frmPOTitleName As New FrmItemClass
        ' Reloads only after an OK result, so cancelling leaves the current page as it is.
        If frmPOTitleName.ShowDialog() = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadItemClass()
        End If
    End Sub

    Private Sub tsbIDel_Click(sender As Object, e As EventArgs) Handles tsbIDel.Click
        Dim arItemClass As New Dictionary(Of String, String)

        ' Commits a checkbox edit still in progress, so the last click is included in the Value
        ' read below.
        dgvItemClass.EndEdit()

        For Each row As DataGridViewRow In dgvItemClass.Rows
            If CBool(row.Cells("ColIChk").Value) Then
                ' The map is keyed by ID, and the name is kept only for the in-use message.
                arItemClass.Add(row.Cells("ColIID").Value.ToString, row.Cells("ColIName").Value.ToString)
            End If
        Next

        If arItemClass.Count = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim msg As String = getMessage("ท่านต้องการลบประเภททรัพยากรจำนวน {0} รายการ ใช่หรือไม่", arItemClass.Count)

        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            deleteItemClass(arItemClass)
            loadItemClass()
        End If
    End Sub

    Private Sub dgvItemClass_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemClass.CellClick
        ' Index -1 means the header row or row-header column was clicked, which carries no item.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Dim id As String = dgvItemClass.CurrentRow.Cells("ColIID").Value.ToString
        Dim colName As String = dgvItemClass.Columns(e.ColumnIndex).Name
        ' Only the edit and delete button columns act; a click on any other column does nothing
        ' here.
        If colName = dgvItemClass.Columns("ColIEdit").Name Then
            Dim frmPOTitleName As New FrmItemClass(id)

            If frmPOTitleName.ShowDialog() = DialogResult.OK Then
                MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadItemClass()
            End If
        ElseIf colName = dgvItemClass.Columns("ColIDel").Name Then
            Dim msg As String = getMessage("ท่านต้องการลบประเภททรัพยากร ""{0}"" ใช่หรือไม่", dgvItemClass.CurrentRow.Cells("ColIName").Value.ToString)

            If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Reuses the batch delete with a one-entry map, so the in-use check applies to
                ' single deletes too.
                deleteItemClass(New Dictionary(Of String, String) From {{dgvItemClass.CurrentRow.Cells("ColIID").Value.ToString, dgvItemClass.CurrentRow.Cells("ColIName").Value.ToString}})
                loadItemClass()
            End If
        End If
    End Sub

    Private Sub dgvItemClass_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemClass.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return

        Dim id As String = dgvItemClass.CurrentRow.Cells("ColIID").Value.ToString
        Dim frmPOTitleName As New FrmItemClass(id)
        If frmPOTitleName.ShowDialog() = DialogResult.OK Then
            MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadItemClass()
        End If
    End Sub

    Private Sub tstPageNo_KeyUp(sender As Object, e As KeyEventArgs) Handles tstPageNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number also accepts group separators, matching the "#,##0" format used
            ' to display the page number.
            If Integer.TryParse(tstPageNo.Text, Globalization.NumberStyles.Number, Nothing, page) Then
                If page <= 0 Then
                    tstPageNo.Text = "1"
                ElseIf page > pageMax Then
                    ' Example: pageMax 3 and an entered 7 set the text to "3", so pageNo becomes
                    ' 3.
                    tstPageNo.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(tstPageNo.Text)
                loadItemClass()
            Else
                ' Text that does not parse is reset to the current page, with no reload.
                tstPageNo.Text = pageNo.ToString("#,##0")
            End If
        End If
    End Sub

    Private Sub Navigate_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
        ' Select Case True picks whichever case matches the button that raised the shared handler.
        Select Case True
            Case sender Is tsbFirst
                pageNo = 1
            Case sender Is tsbPrev
                pageNo -= 1
            Case sender Is tsbNext
                pageNo += 1
            Case sender Is tsbLast
                pageNo = pageMax
        End Select

        loadItemClass()
    End Sub
#End Region

    Private Sub tsbFilter_Click(sender As Object, e As EventArgs) Handles tsbFilter.Click
        ' With no earlier filter, the defaults are an empty name and the combo's first option.
        If lastResult Is Nothing OrElse lastResult.Length < 2 Then lastResult = {"", "ทั้งหมด"}

        Dim f As New FrmInputBox("ตัวกรอง", "")
        f.addTextBox("ชื่อ", lastResult(0), False, Nothing, False)
        f.addComboBox("อนุญาตให้จอง", {"ทั้งหมด", "จองได้", "จองไม่ได้"}.ToList, lastResult(1))

        If f.ShowDialog = DialogResult.OK Then
            Dim ar As List(Of Control) = f.getResultControl
            ' 1. ชื่อประเภททรัพยากร
            ' 2. อนุญาตให้จอง
            Dim s As New List(Of String)

            If ar(0).Text <> "" Then
                ' The name is lowercased on both sides, so the LIKE match ignores case.
                s.Add("lower(itemclassname) like '%" & ar(0).Text.ToLower.Replace("'", "''") & "%'")
            End If

            If ar(1).Text <> "ทั้งหมด" Then
                ' Example: name "Book" and the third option give "lower(itemclassname) like
                ' '%book%' and holdflag= 0 ".
                s.Add("holdflag= " & If(ar(1).Text = "จองไม่ได้", "0", "1"))
            End If

            lastResult = {ar(0).Text, ar(1).Text}

            If s.Count = 0 Then
                filterSQL = ""
            Else
                ' The trailing space keeps the condition separate from the "order by" that
                ' loadItemClass appends next.
                filterSQL = String.Join(" and ", s.ToArray) & " "
            End If

            loadItemClass()
        End If
    End Sub

    ''' <summary>
    ''' Only filterSQL is cleared; lastResult is kept, so the next filter dialog still shows the old
    ''' inputs.
    ''' </summary>
    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click
        filterSQL = ""
        loadItemClass()
    End Sub
End Class
