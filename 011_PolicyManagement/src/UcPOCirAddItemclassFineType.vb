' Manages fine-type records keyed by location and item class, loaded from an Oracle join and shown
' one page at a time in dgvItemclass. Every reload goes through Load_Finetype, which calls
' Load_FinetypeData to fill the shared dtfinetype table, sets rowCount, resets to the first page
' and calls ShowFinetypePage. ShowFinetypePage copies only the current page's rows into the grid.
' The two radio buttons choose whether the combo box lists locations or item classes, and the
' combo's committed value then filters the query by that key. Edit and delete act on rows ticked
' in the grid's first column, and the grid reloads after a successful dialog or delete.
Imports Oracle.ManagedDataAccess.Client
Imports System.Math
Imports BelsaVik
Imports BelsaVik.Database

Public Class UcPOCirAddItemclassFineType
    ''' <summary>
    ''' Shared by the query builders and both delete functions; each one rebuilds it from scratch
    ''' before use.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Used as the second part of the "01.98.n.m" codes shown in error boxes, where n tells which
    ''' method failed.
    ''' </summary>
    Private Const FormID As Integer = 98
    Private DbExecute As BelsaVik.Database.DbExecute
    Private dtfinetype As DataTable
    ''' <summary>
    ''' pageRow is the number of rows per page, pageCount is the number of pages, rowCount is the
    ''' number of rows in dtfinetype, and pageNo is the zero-based current page.
    ''' </summary>
    Private pageRow, pageCount, rowCount, pageNo As Integer 'row in page
    ''' <summary>
    ''' One value selects both the filter column (when a keyword is given) and the sort order in
    ''' Load_FinetypeData, and which list Load_Search puts in cmb1.
    ''' </summary>
    Private Enum POType
        location = 0
        itemclass = 1
    End Enum
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ColCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub
    Private Sub UcPOCirAddItemclassFineType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load_Search(POType.location)
        ' The page size is chosen before the rows are loaded: ShowFinetypePage divides by it.
        cboRowPerPage.SelectedIndex = 0
        Load_Finetype(POType.location, "")
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If Not pnlSearch.Visible Then
            pnlSearch.Visible = True
        Else
            pnlSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the combo to the location list and reloads every row sorted by location name,
    ''' clearing any earlier filter.
    ''' </summary>
    Private Sub rdb12_MouseCaptureChanged(sender As Object, e As EventArgs) Handles rdb12.MouseCaptureChanged
        Load_Search(POType.location)
        Load_Finetype(POType.location, "")
    End Sub

    ''' <summary>
    ''' Switches the combo to the item class list and reloads every row sorted by item class name.
    ''' </summary>
    Private Sub rdb13_MouseCaptureChanged(sender As Object, e As EventArgs) Handles rdb13.MouseCaptureChanged
        Load_Search(POType.itemclass)
        Load_Finetype(POType.itemclass, "")
    End Sub

    ''' <summary>
    ''' The selected value is a location id or an item class id, depending on which list Load_Search
    ''' last bound. The checked radio button tells Load_Finetype which column to filter on.
    ''' </summary>
    Private Sub cmb1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb1.SelectionChangeCommitted
        If rdb12.Checked Then
            Load_Finetype(POType.location, cmb1.SelectedValue.ToString())
        End If
        If rdb13.Checked Then
            Load_Finetype(POType.itemclass, cmb1.SelectedValue.ToString())
        End If
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        ' A new record has no keys yet, so empty ids and fine type 0 are passed.
        Dim frm As New FrmPOCirAddItemclassFineType(OpenMode.New_Record, "", "", 0)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Reloads with default arguments, so any combo filter and item class sort are dropped
            ' after the dialog closes.
            Load_Finetype(POType.location)
        End If
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Dim recCount As Integer = 0
        Dim locationid As String = ""
        Dim itemclassid As String = ""
        Dim finetype As Integer

        ' Cells(0) is the check column. The loop counts ticked rows and keeps the keys of the last
        ' one, which are used only when exactly one row is ticked.
        For Each row As DataGridViewRow In dgvItemclass.Rows
            If CBool(row.Cells(0).Value) = True Then
                recCount += 1
                locationid = row.Cells("Collocationid").Value.ToString()
                itemclassid = row.Cells("Colitemclassid").Value.ToString()
                finetype = CInt(row.Cells("Colfinetype").Value.ToString())
            End If
        Next row

        If recCount = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            If recCount > 1 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "กรุณาเลือกรายการที่ต้องการแก้ไขครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                Dim frm As New FrmPOCirAddItemclassFineType(OpenMode.Edit_Record, locationid, itemclassid, finetype)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Load_Finetype(POType.location)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere on a row flips its check box, so rows can be ticked without hitting the box
    ''' itself.
    ''' </summary>
    Private Sub dgvItemclass_Click(sender As Object, e As EventArgs) Handles dgvItemclass.Click
        If dgvItemclass.RowCount > 0 Then
            If CBool(dgvItemclass.CurrentRow.Cells("ColCheck").Value) Then
                dgvItemclass.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvItemclass.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the ticked rows first so that the confirmation message can show the number that will
    ''' be deleted.
    ''' </summary>
    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click
        Try
            Dim I As Integer
            I = 0
            For Each row As DataGridViewRow In dgvItemclass.Rows
                If CBool(row.Cells(0).Value) = True Then
                    I += 1
                End If
            Next row

            If I = 0 Then
                MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ยืนยันการลบข้อมูล จำนวน {0} รายการ หรือไม่", I), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' DelPOItem deletes all ticked rows in one transaction, so on failure none of them
                ' is removed.
                If DelPOItem() Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Load_Finetype(POType.location)
                Else
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ไม่สามารถลบข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvItemclass_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItemclass.CellDoubleClick
        ' An index of -1 means the header row or header column was double-clicked, which has no
        ' record to edit.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Try
            Dim frm As New FrmPOCirAddItemclassFineType(OpenMode.Edit_Record, dgvItemclass.Rows(e.RowIndex).Cells("Collocationid").Value.ToString(), dgvItemclass.Rows(e.RowIndex).Cells("Colitemclassid").Value.ToString(), CInt(dgvItemclass.Rows(e.RowIndex).Cells("Colfinetype").Value.ToString()))

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Load_Finetype(POType.location)
                For Each row As DataGridViewRow In dgvItemclass.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        row.Cells(0).Value = False
                    End If
                Next row
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' Hands the whole of dtfinetype to the document form, not just the page shown in the grid.
        Dim frm = New FrmPOCirDoc("FINETYPE", dtfinetype)
        frm.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboRowPerPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        ' A new page size changes the page count, so the view goes back to the first page.
        pageNo = 0 'set page number
        ShowFinetypePage(pageNo)
    End Sub

    Private Sub btnFirstPage_Click(sender As Object, e As EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        ShowFinetypePage(pageNo)
    End Sub

    Private Sub btnPrv_Click(sender As Object, e As EventArgs) Handles btnPrv.Click
        ' Page 0 disables this button in ShowFinetypePage, so pageNo does not go below 0 this way.
        pageNo -= 1
        ShowFinetypePage(pageNo)
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pageNo += 1
        ShowFinetypePage(pageNo)
    End Sub

    Private Sub btnLastPage_Click(sender As Object, e As EventArgs) Handles btnLastPage.Click
        pageNo = pageCount - 1
        ShowFinetypePage(pageNo)
    End Sub

    Private Function Load_FinetypeData(Optional order As POType = POType.location, Optional keyword As String = "") As DataTable
        Dim param() As SQLParam = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            strSQL = "select f.*,l.*,i.* "
            strSQL += " from lib_itemclassfinetype f,lib_location l,lib_itemclass i"
            strSQL += " where f.locationid=l.locationid"
            strSQL += " and f.itemclassid=i.itemclassid"
            ' Only one of these two blocks can match a given order, so param holds at most one
            ' bind variable.
            If keyword <> "" And order = POType.location Then
                strSQL += " and f.locationid = :locationid"
                param = New SQLParam() {New SQLParam(":locationid", keyword, OracleDbType.Varchar2, 100)}
            End If

            If keyword <> "" And order = POType.itemclass Then
                strSQL += " and f.itemclassid = :itemclassid"
                param = New SQLParam() {New SQLParam(":itemclassid", keyword, OracleDbType.Varchar2, 100)}
            End If

            If order = POType.location Then
                strSQL += " order by locationnamethai, itemclassname"
            End If

            If order = POType.itemclass Then
                strSQL += " order by itemclassname, locationnamethai"
            End If

            Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute()
            ' Without a keyword the SQL has no bind variables, so an empty array is passed instead
            ' of the unset param.
            If keyword <> "" Then
                dtfinetype = DbExecute.GetRows(strSQL, param)
            Else
                dtfinetype = DbExecute.GetRows(strSQL, New SQLParam() {})
            End If
            If Not IsNothing(dtfinetype) Then
                dtfinetype.Columns.Add("finename", GetType(String))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return dtfinetype
    End Function

    ''' <summary>
    ''' Takes a zero-based page, recomputes the page count from rowCount and the chosen page size,
    ''' and rebuilds the grid from that page's rows. Example: with 45 rows and 20 per page,
    ''' pageCount is Ceiling(2.25) = 3, and page 2 shows rows 40 to 44.
    ''' </summary>
    Private Sub ShowFinetypePage(page As Integer)
        pageNo = page
        pageRow = CInt(cboRowPerPage.SelectedItem)
        pageCount = CInt(Ceiling(rowCount / pageRow))
        Dim SumTotalAmount As Double = 0
        Dim endRecord As Integer
        'bind data to DataGridView, Condition is must has data, and first page.
        If dtfinetype Is Nothing OrElse dtfinetype.Rows.Count = 0 Then
            dgvItemclass.Rows.Clear()
        Else
            dgvItemclass.Rows.Clear()

            With dtfinetype
                ' Clamps the last index to the end of the table. With 45 rows, 20 per page and
                ' page 2, 20*3-1 = 59 is not below 45, so endRecord is 44.
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    endRecord = pageRow * (pageNo + 1) - 1
                Else
                    endRecord = rowCount - 1
                End If

                ' If the page number lies beyond the data, for example page 9 of 45 rows at 20 per
                ' page, the start index 180 is past endRecord 44 and the grid stays empty.
                For I As Integer = pageRow * pageNo To endRecord

                    ' Fine type codes 0, 1 and 2 get a label through MessageLanguage; other codes
                    ' leave finename empty. Only rows on the shown page are labelled in
                    ' dtfinetype.
                    If .Rows(I)("finetype").ToString() = "0" Then
                        .Rows(I)("finename") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "รายวัน")
                    End If
                    If .Rows(I)("finetype").ToString() = "1" Then
                        .Rows(I)("finename") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "รายชั่วโมง")
                    End If
                    If .Rows(I)("finetype").ToString() = "2" Then
                        .Rows(I)("finename") = BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ไม่คิด")
                    End If
                    ' The column order must match the grid: check state, a running number that
                    ' continues across pages (I + 1), visible names, then the hidden keys used by
                    ' edit and delete.
                    dgvItemclass.Rows.Add(New Object() {CStr(False), (I + 1).ToString,
                                                       .Rows(I)("locationnamethai").ToString(), .Rows(I)("itemclassname").ToString(), .Rows(I)("finename").ToString(), .Rows(I)("locationid").ToString(), .Rows(I)("itemclassid").ToString(), .Rows(I)("finetype").ToString()})
                Next
            End With
        End If

        lblAllpage.Text = "/" & pageCount
        ' The page box is enabled only when there is more than one page. When there are no rows,
        ' pageCount is 0, the label reads "/0" and the box shows 1.
        If pageCount > 1 Then
            txtPage.Text = CStr(pageNo + 1)
            txtPage.Enabled = True
        Else
            txtPage.Text = CStr(pageNo + 1)
            txtPage.Enabled = False
        End If
        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False

        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and Last stay enabled only while rows remain past this page. With 45 rows and 20
        ' per page, page 1 gives 40 < 45, so both are enabled; page 2 gives 60, so both are
        ' disabled.
        If pageRow * (pageNo + 1) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub tsbDelAll_Click(sender As Object, e As EventArgs) Handles tsbDelAll.Click
        Try
            ' The count shown is every loaded row in dtfinetype, not the number of ticked rows.
            If MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ยืนยันการลบข้อมูล จำนวน {0} รายการ หรือไม่", dtfinetype.Rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If DelAllPOItem() Then
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Load_Finetype(POType.location)
                Else
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType(), "ไม่สามารถลบข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Load_Finetype(Optional order As POType = POType.location, Optional keyword As String = "")
        Dim param() As SQLParam = Nothing
        Try

            dtfinetype = Load_FinetypeData(order, keyword)


            rowCount = dtfinetype.Rows.Count

            pageNo = 0
            ShowFinetypePage(pageNo)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Binds cmb1 to an id/name list for the chosen type and leaves nothing selected, so no filter
    ''' applies until the user commits a choice.
    ''' </summary>
    Private Sub Load_Search(type As POType)
        Try
            Dim dt As New DataTable
            Select Case type
                Case POType.location
                    strSQL = "select locationid as id, locationnamethai as name from lib_location where locationstatus = 1  and locationid <> 99 order by locationnamethai"
                Case POType.itemclass
                    strSQL = "select itemclassid as id, itemclassname as name from lib_itemclass  where itemclassid <> 0 order by itemclassname"
            End Select
            Dim dbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute()
            dt = dbExecute.GetRows(strSQL, New SQLParam() {})
            cmb1.DataSource = dt
            ' The queries alias their columns as id and name, so these lookups find them.
            cmb1.DisplayMember = dt.Columns("NAME").ToString()
            cmb1.ValueMember = dt.Columns("ID").ToString()
            cmb1.SelectedIndex = -1
        Catch ex As Exception
        End Try
    End Sub

    Private Function DelPOItem() As Boolean
        Dim CheckDone As Boolean = False
        Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute()
        If DbExecute.OpenConn(Nothing) Then
            Dim cmd As OracleCommand = DbExecute.Conn.CreateCommand()
            Dim tran As OracleTransaction
            tran = DbExecute.Conn.BeginTransaction()
            cmd.Transaction = tran
            Try
                For Each row As DataGridViewRow In dgvItemclass.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        strSQL = "delete from lib_itemclassfinetype"
                        strSQL += " where locationid = :locationid"
                        strSQL += " and itemclassid = :itemclassid"
                        strSQL += " and finetype = :finetype"
                        ' The command object is reused for each row, so the previous row's
                        ' parameters are cleared before binding new ones.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":locationid", row.Cells("Collocationid").Value.ToString())
                        cmd.Parameters.Add(":itemclassid", row.Cells("Colitemclassid").Value.ToString())
                        cmd.Parameters.Add(":finetype", row.Cells("Colfinetype").Value.ToString())
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next row

                tran.Commit()
                CheckDone = True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CheckDone = False
                tran.Rollback()
            Finally
                DbExecute.CloseConn(Nothing)
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CheckDone = False
        End If

        Return CheckDone
    End Function

    ''' <summary>
    ''' Runs an unfiltered delete on lib_itemclassfinetype once for each ticked grid row, all in one
    ''' transaction. With no ticked rows no statement runs, and the commit still returns True.
    ''' </summary>
    Private Function DelAllPOItem() As Boolean
        Dim CheckDone As Boolean = False
        Dim DbExecute As BelsaVik.Database.DbExecute = New BelsaVik.Database.DbExecute()
        If DbExecute.OpenConn(Nothing) Then
            Dim cmd As OracleCommand = DbExecute.Conn.CreateCommand()
            Dim tran As OracleTransaction
            tran = DbExecute.Conn.BeginTransaction()
            cmd.Transaction = tran
            Try
                For Each row As DataGridViewRow In dgvItemclass.Rows
                    If CBool(row.Cells(0).Value) = True Then
                        strSQL = "delete from lib_itemclassfinetype"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next row
                tran.Commit()
                CheckDone = True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CheckDone = False
                tran.Rollback()
            Finally
                DbExecute.CloseConn(Nothing)
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CheckDone = False
        End If

        Return CheckDone
    End Function

    '###################### กำหนดเฉพาะตัวเลขเท่านั้น######################
    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' CheckDigitOnly returns True for keys to suppress, and setting Handled to True drops the
        ' key.
        Dim intKeyDown As Int16 = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(intKeyDown)
    End Sub
    Private Sub txtPage_GotFocus(sender As Object, e As EventArgs) Handles txtPage.GotFocus
        ChangeKeyBoard("E")
    End Sub
    ''' <summary>
    ''' "T" (in any case) loads one keyboard layout; every other value loads the other one. The text
    ''' box's focus handler always passes "E".
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim result As Integer
        Dim strKeyboard As String

        If UCase(PressKey) = "T" Then
            strKeyboard = "0000041e"
            result = LoadKeyboardLayout(strKeyboard, 1)
        Else
            strKeyboard = "00000409"
            result = LoadKeyboardLayout(strKeyboard, 1)
        End If
    End Sub
    ''' <summary>
    ''' Takes a character code and returns False for the codes to keep: ASCII digits 48 to 57, and
    ''' 8, 13 and 46 (backspace, carriage return and the period). For example, "5" (53) is kept,
    ''' while "a" (97) returns True and is discarded.
    ''' </summary>
    Public Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case 48 To 57
                Return False
            Case 8, 13, 46
                Return False
            Case Else
                Return True
        End Select
    End Function

    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            Dim pageValue As Integer
            ' Text that does not parse leaves the page unchanged. A value of 0 or less leaves page
            ' at 0, so the first page is shown.
            If Integer.TryParse(txtPage.Text, pageValue) Then
                If pageValue > 0 Then
                    page = pageValue - 1
                End If
            Else
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ShowFinetypePage(page)
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
