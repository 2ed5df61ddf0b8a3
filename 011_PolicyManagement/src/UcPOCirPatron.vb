' Shows patron policy rules, one row per location and patron type pair in lib_ptdefinition, in a
' paged grid. The grid can be filtered by a location or patron type picked in cmb1, and the user
' can add, edit, view, print and delete rules. Load_Search fills the filter list for the chosen
' view. Load_PatronPolicy runs a count query and then a rownum-windowed page query, fills the grid
' and refreshes the page bar. The navigation, page box, filter and rows-per-page handlers change
' the shared fields pageNo, perPage, pageMax and totalRecord, then call Reload_PatronPolicy, which
' passes the current view and filter along.
Imports BelsaVik
Imports BelsaVik.MessageLanguage
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing.Text

Public Class UcPOCirPatron

    ''' <summary>
    ''' Shared by Load_PatronPolicy, Load_Search, Del_Patron and DelAll_Patron; each overwrites it
    ''' before use, so it holds only the last statement built.
    ''' </summary>
    Private strSQL As String = ""
    Private Const FormID As Integer = 102

    Private DbExecute As DbExecute

    ''' <summary>
    ''' Holds only the last page fetched by Load_PatronPolicy, so tsbPrint_Click prints that page
    ''' and not every rule.
    ''' </summary>
    Dim dtPTpolicy As DataTable

    Dim totalRecord As Integer = 0
    ''' <summary>
    ''' One-based page number; Load_PatronPolicy turns it into a rownum window and then keeps it
    ''' within 1..pageMax.
    ''' </summary>
    Dim pageNo As Integer = 1
    Dim pageMax As Integer = 1
    ''' <summary>
    ''' Replaced from cboRowPerPage whenever its selection changes, including the SelectedIndex = 0
    ''' set during Load.
    ''' </summary>
    Dim perPage As Integer = 20

    ''' <summary>
    ''' Picks both the filter column (locationid or pttypeid) and the sort order of the page query.
    ''' </summary>
    Private Enum POType As Integer
        location = 0
        pttype
    End Enum

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The designer builds ColCheck with a default header cell, so the
        ' BelsaVik.DatagridViewCheckBoxHeader replacement has to come after InitializeComponent.
        ColCheck.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader
    End Sub

    ''' <summary>
    ''' UcPOCirPatron_Load
    ''' </summary>
    Private Sub UcPOCirPatron_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' Fills the filter list before the page size is set. When the index changes, setting it
        ' raises cboRowPerPage_SelectedIndexChanged, which sets perPage and gives the grid its
        ' first load.
        Call Load_Search(POType.location)
        cboRowPerPage.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' datagridview click
    ''' </summary>
    Private Sub dgvPatron_Click(sender As Object, e As System.EventArgs) Handles dgvPatron.Click
        ' Any click in a row toggles that row's check box through CurrentRow. The RowCount guard
        ' keeps an empty grid from being read.
        If dgvPatron.RowCount > 0 Then
            If CBool(dgvPatron.CurrentRow.Cells("ColCheck").Value) Then
                dgvPatron.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvPatron.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' badge=1
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As System.EventArgs) Handles tsbSearch.Click
        If pnlSearch.Visible = False Then
            pnlSearch.Visible = True
        Else
            pnlSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' badge=1
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As System.EventArgs) Handles tsbAdd.Click
        ' Empty ids open the form for a new record. On OK the current pageNo is reloaded in
        ' location order with no filter, whatever the radio buttons or cmb1 show.
        Dim frm As New FrmPOCirAddPatron(OpenMode.New_Record, "", "")
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Load_PatronPolicy(POType.location)
        End If
    End Sub

    ''' <summary>
    ''' badge=1
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As System.EventArgs) Handles tsbEdit.Click
        ' y counts the checked rows, and locationid and ptid keep the keys of the last checked
        ' row. Those keys are used only when exactly one row is checked.
        Dim y As Integer = 0
        Dim locationid As String = ""
        Dim ptid As String = ""
        For Each row As DataGridViewRow In dgvPatron.Rows
            ' Cells(0) is the check column. A cell never clicked holds Nothing, which CBool turns
            ' into False, so such rows count as unchecked.
            If CBool(row.Cells(0).Value) Then
                y += 1
                locationid = row.Cells("Collocationid").Value.ToString
                ptid = row.Cells("Colpttypeid").Value.ToString
            End If
        Next
        If y = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาเลือกรายการที่ต้องการแก้ไข"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf y > 1 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาเลือกรายการที่ต้องการแก้ไขครั้งละ 1 รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The location id and patron type id together identify one lib_ptdefinition row, the same
        ' pair Del_Patron uses in its WHERE clause.
        Dim frm As New FrmPOCirAddPatron(OpenMode.Edit_Record, locationid, ptid)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Load_PatronPolicy(POType.location)
        End If
    End Sub

    ''' <summary>
    ''' radioButton Location
    ''' </summary>
    Private Sub rdb12_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdb12.CheckedChanged
        ' The two buttons share a container, so rdb12 changes whenever either one is chosen and
        ' this one handler loads the chosen view.
        ' The designer checks rdb12 before the grid has its columns; the Load event fills the page.
        If Not rdb12.IsHandleCreated Then Exit Sub
        ' The Load_Search call comes first, and it resets cmb1 to no selection, so the reload
        ' below runs without a filter for the new view.
        If rdb12.Checked Then
            Call Load_Search(POType.location)
            Call Load_PatronPolicy(POType.location)
        ElseIf rdb13.Checked Then
            Call Load_Search(POType.pttype)
            Call Load_PatronPolicy(POType.pttype)
        End If
    End Sub

    ''' <summary>
    ''' combobox กรอง
    ''' </summary>
    Private Sub cmb1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmb1.SelectionChangeCommitted
        ' A new filter can shrink the result, so the page goes back to 1 before
        ' Reload_PatronPolicy passes cmb1.SelectedValue as the keyword.
        pageNo = 1
        Call Reload_PatronPolicy()
    End Sub

    ''' <summary>
    ''' badge=2
    ''' </summary>
    Private Sub tsbDelete_Click(sender As Object, e As System.EventArgs) Handles tsbDelete.Click

        ' นับ Check box
        Dim intCntCheckBox = 0
        ' The count is only for the confirmation text; Del_Patron reads the check boxes again
        ' itself.
        For Each row As DataGridViewRow In dgvPatron.Rows
            If CBool(row.Cells(0).Value) Then
                intCntCheckBox += 1
            End If
        Next

        If intCntCheckBox = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Exceptions here end the handler with no message; Del_Patron shows its own errors and
        ' returns False.
        Try

            'ยืนยันการลบ 
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการลบข้อมูล จำนวน {0} รายการ หรือไม่", {intCntCheckBox}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If Del_Patron() Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call Load_PatronPolicy(POType.location)
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถลบข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' badge=2
    ''' </summary>
    Private Sub tsbDelAll_Click(sender As Object, e As System.EventArgs) Handles tsbDelAll.Click
        Try
            'ยืนยันการลบ 
            Dim DbExec As New DbExecute
            ' Counts every rule in the table, whatever the filter or current page, because
            ' DelAll_Patron deletes them all. A failed conversion lands in the Catch below and is
            ' shown.
            Dim intCntAll As Integer = CInt(DbExec.GetResult("select count(*) from lib_ptdefinition"))
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ยืนยันการลบข้อมูล จำนวน {0} รายการ หรือไม่", {intCntAll}), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If DelAll_Patron() Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call Load_PatronPolicy(POType.location)
                Else
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถลบข้อมูลได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' view
    ''' </summary>
    Private Sub dgvPatron_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPatron.CellDoubleClick
        ' Index -1 means a header cell or the row-header column, which has no record behind it.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If

        Try
            ' Opens the double-clicked row in edit mode, independent of which check boxes are
            ' ticked.
            Dim frm As New FrmPOCirAddPatron(OpenMode.Edit_Record, dgvPatron.Rows(e.RowIndex).Cells("Collocationid").Value.ToString, dgvPatron.Rows(e.RowIndex).Cells("Colpttypeid").Value.ToString)
            If frm.ShowDialog() = DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                Call Load_PatronPolicy(POType.location)
                ' Unticks every check box that the reloaded rows carry, so a later Edit or Delete
                ' starts with nothing selected.
                For Each row As DataGridViewRow In dgvPatron.Rows
                    If CBool(row.Cells(0).Value) Then
                        row.Cells(0).Value = False
                    End If
                Next
            End If
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' print
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As System.EventArgs) Handles tsbPrint.Click
        Cursor = Cursors.WaitCursor
        ' Hands the table from the last load to the document form, so the print holds exactly the
        ' rows on the current page.
        Dim frm As New FrmPOCirDoc("PATRONPOLICY", dtPTpolicy)
        frm.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ดึงข้อมูลรายชื่อ
    ''' </summary>
    Private Function Load_PatronPolicy(Optional ByVal order As POType = POType.location, Optional keyword As String = "") As DataTable
        ' One parameter list serves both queries: filter parameters are added first and reused by
        ' the count, then the row bounds are appended for the page query.
        Dim listSQLParam As New List(Of SQLParam)
        ' Both are reset before querying, so a failed load leaves an empty grid rather than stale
        ' rows.
        dtPTpolicy = New DataTable()
        dgvPatron.Rows.Clear()
        Dim DbExecute As New DbExecute
        Try
            Cursor = Cursors.WaitCursor

            ' The joins count only rules whose location and patron type both exist, matching the
            ' rows the page query can return.
            strSQL = "select count(*) from lib_location l, lib_pttype p, lib_ptdefinition d"
            strSQL &= " where d.locationid = l.locationid"
            strSQL &= " and d.pttypeid = p.pttypeid"
            ' The filter is built once and added to both the count and the page query, so the
            ' page maximum counts only the rules the grid can show.
            Dim filterSQL As String = ""
            'กรอง
            If keyword <> "" And order = POType.location Then
                ' keyword is cmb1's selected id. Convert.ToString(Nothing) gives "", so with no
                ' selection neither branch adds a filter.
                filterSQL = " and d.locationid = :locationid"
                listSQLParam.Add(New BelsaVik.Database.SQLParam(":locationid", keyword, OracleDbType.Varchar2, 100))
            End If
            If keyword <> "" And order = POType.pttype Then
                filterSQL = " and d.pttypeid = :pttypeid"
                listSQLParam.Add(New BelsaVik.Database.SQLParam(":pttypeid", keyword, OracleDbType.Varchar2, 100))
            End If
            strSQL &= filterSQL

            'ค้นหาจำนวนเรคอร์ดทั้งหมด
            Dim strCount As String = DbExecute.GetResult(strSQL, listSQLParam.ToArray)
            'ตรวจสอบการค้นหา
            If DbExecute.GetError <> "" Then
                ' A database error reported by DbExecute stops the load before the count is
                ' converted, returning Nothing.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", {"01", FormID, 1, "1"}) & vbCrLf & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
            totalRecord = CInt(strCount)

            ' Oracle paging: the inner query sorts, the middle layer numbers the sorted rows with
            ' rownum, and the outer layer keeps the window. rownum must be taken outside the ORDER
            ' BY, or rows would be numbered before sorting.
            strSQL = " select * from ("
            strSQL &= " select rownum as myrow, a.* from ("

            strSQL &= " select d.finestatus, d.gracestatus, d.maxfineblock,d.maxrfineblock,d.holdday,d.requestday,"
            strSQL &= " d.maxbibhold,d.locationid, d.pttypeid, l.locationnamethai, p.pttypenamethai"
            strSQL &= " from lib_location l, lib_pttype p, lib_ptdefinition d"
            strSQL &= " where d.locationid = l.locationid"
            strSQL &= " and d.pttypeid = p.pttypeid"
            strSQL &= filterSQL

            ' The location view sorts by location then patron type name, and the patron type view
            ' the other way round, so myrow follows the view.
            If order = POType.location Then
                strSQL &= " order by locationnamethai,pttypenamethai"
            End If

            If order = POType.pttype Then
                strSQL &= " order by pttypenamethai,locationnamethai"
            End If

            strSQL &= " )a )"
            strSQL &= " where myrow between :rowstart and :rowend "
            ' Example: pageNo 3 and perPage 20 give rowstart (3-1)*20+1 = 41 and rowend 3*20 = 60.
            listSQLParam.Add(New BelsaVik.Database.SQLParam(":rowstart", (((pageNo - 1) * perPage) + 1).ToString, OracleDbType.Varchar2, 100))
            listSQLParam.Add(New BelsaVik.Database.SQLParam(":rowend", (pageNo * perPage).ToString, OracleDbType.Varchar2, 100))

            'ค้นหารายการทรัพยากรทั้งหมด
            dtPTpolicy = DbExecute.GetRows(strSQL, listSQLParam.ToArray)

            If Not IsNothing(dtPTpolicy) Then
                'set column default 
                dtPTpolicy.Columns.Add("fine", GetType(String))
                dtPTpolicy.Columns.Add("grace", GetType(String))

            End If


            '*****************************************************************************
            'pagemax
            pageMax = CInt(Math.Ceiling(totalRecord / perPage))
            If pageMax = 0 Then
                pageMax = 1
            End If
            ' Keeps pageNo within 1..pageMax for the page bar and later navigation, for example
            ' after deletes shrink the total.
            If pageMax < pageNo Then
                pageNo = pageMax
            End If

            ' myrow carries the rownum from the query, so the number column keeps counting across
            ' pages, such as 41 to 60 on page 3.
            For Each dr As DataRow In dtPTpolicy.Rows
                dgvPatron.Rows.Add(1)
                With dgvPatron.Rows(dgvPatron.Rows.Count - 1)

                    .Cells("ColNo").Value = dr("myrow").ToString
                    .Cells("collocationname").Value = dr("locationnamethai").ToString
                    .Cells("colpttypename").Value = dr("pttypenamethai").ToString

                    ' A status of "0" shows one message and any other value shows the other,
                    ' looked up through MessageLanguage.
                    .Cells("colfinestatus").Value = If(dr("FINESTATUS").ToString = "0", MessageLanguage.getMessage(Me.GetType, "ไม่คิดค่าปรับ"), MessageLanguage.getMessage(Me.GetType, "คิดค่าปรับ"))
                    .Cells("colgracestatus").Value = If(dr("GRACESTATUS").ToString = "0", MessageLanguage.getMessage(Me.GetType, "ไม่"), MessageLanguage.getMessage(Me.GetType, "ใช่"))
                    .Cells("colmaxfine").Value = dr("MAXFINEBLOCK").ToString
                    .Cells("colmaxrfine").Value = dr("MAXRFINEBLOCK").ToString
                    .Cells("colholdday").Value = dr("HOLDDAY").ToString
                    .Cells("colrequestday").Value = dr("REQUESTDAY").ToString
                    .Cells("colmaxbibhold").Value = dr("MAXBIBHOLD").ToString

                    ' These hidden id cells are the record keys read by Edit, double-click view
                    ' and Del_Patron.
                    .Cells("collocationid").Value = dr("locationid").ToString
                    .Cells("colpttypeid").Value = dr("pttypeid").ToString

                End With
            Next

            '*****************************************************************************
            'pagebar

            txtPage.Text = pageNo.ToString("#,##0")
            lblAllpage.Text = "/ " & pageMax.ToString("#,##0")
            ' Disabling the buttons at either end keeps Navigate_Click from moving pageNo outside
            ' 1..pageMax.
            btnFirstPage.Enabled = pageNo > 1
            btnPrv.Enabled = pageNo > 1
            btnNext.Enabled = pageNo < pageMax
            btnLastPage.Enabled = pageNo < pageMax


            '*****************************************************************************
            tsbDelete.Enabled = dgvPatron.Rows.Count > 0

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", {"01", FormID, 1, "1"}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
        ' Callers ignore the result; it is the page table, or Nothing when the count query failed.
        Return dtPTpolicy
    End Function

    ''' <summary>
    ''' ข้อมูลสำหรับกรอง
    ''' </summary>
    Private Sub Load_Search(ByVal type As POType)

        Try
            Dim dt As New DataTable
            Select Case type
                Case POType.location
                    ' Both queries alias their columns as id and name, so cmb1 binds the same way
                    ' in either view. Inactive locations, location 99 and patron type 0 are left
                    ' out of the lists.
                    strSQL = "select locationid as id, locationnamethai as name from lib_location where locationstatus = 1  and locationid <> 99 order by locationnamethai"

                Case POType.pttype
                    strSQL = "select pttypeid as id, pttypenamethai as name from lib_pttype where pttypeid <> 0 order by pttypenamethai"


            End Select
            Dim myExecute As New DbExecute
            dt = myExecute.GetRows(strSQL, New SQLParam() {})

            cmb1.DataSource = dt
            ' Oracle returns unquoted aliases in upper case, hence the lookups by NAME and ID.
            cmb1.DisplayMember = dt.Columns("NAME").ToString
            cmb1.ValueMember = dt.Columns("ID").ToString
            ' No selection, so Reload_PatronPolicy passes an empty keyword and the grid stays
            ' unfiltered until the user picks an entry.
            cmb1.SelectedIndex = -1

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' ลบข้อมูล
    ''' 01.102.4.1
    ''' </summary>
    ''' <returns></returns>
    Private Function Del_Patron() As Boolean
        Dim intSubFormID As Integer = 4
        Dim blnResult As Boolean = False
        Dim DbExec As New DbExecute
        With DbExec
            If Not .OpenConn Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, intSubFormID, "2") & vbCrLf & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim OraCmd As OracleCommand = DbExec.Conn.CreateCommand
            ' One transaction covers every checked row, so a failure on any row rolls back those
            ' deleted before it.
            Dim OraTran As OracleTransaction = DbExec.Conn.BeginTransaction
            OraCmd.Transaction = OraTran

            Try
                'ลบ
                For Each row As DataGridViewRow In dgvPatron.Rows
                    If CBool(row.Cells(0).Value) Then
                        strSQL = "delete from lib_ptdefinition"
                        strSQL &= " where locationid = :locationid"
                        strSQL &= " and pttypeid = :pttypeid"

                        ' The command is reused for each row, so the previous row's parameters
                        ' must be cleared first.
                        OraCmd.Parameters.Clear()
                        ' ODP.NET binds parameters by position unless BindByName is set, so these
                        ' Add calls must stay in the order of :locationid and :pttypeid in the
                        ' text.
                        OraCmd.Parameters.Add(":locationid", row.Cells("Collocationid").Value.ToString)
                        OraCmd.Parameters.Add(":pttypeid", row.Cells("Colpttypeid").Value.ToString)

                        OraCmd.CommandText = strSQL
                        OraCmd.ExecuteNonQuery()
                    End If
                Next

                OraTran.Commit()

                blnResult = True

            Catch ex As Exception
                OraTran.Rollback()
                blnResult = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", {"01", FormID, intSubFormID, "1"}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' Runs after either the commit or the rollback, so the connection is released on
                ' both paths.
                .CloseConn()
            End Try
        End With
        Return blnResult
    End Function

    ''' <summary>
    ''' ลบข้อมูลทั้งหมด
    ''' 01.102.5.1
    ''' </summary>
    Private Function DelAll_Patron() As Boolean
        Dim intSubFormID As Integer = 5
        Dim blnResult As Boolean = False
        Dim DbExec As New DbExecute
        With DbExec
            If Not .OpenConn Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", {"01", FormID, intSubFormID, "2"}) & vbCrLf & DbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim OraCmd As OracleCommand = DbExec.Conn.CreateCommand
            Dim OraTran As OracleTransaction = DbExec.Conn.BeginTransaction
            OraCmd.Transaction = OraTran

            Try
                'ลบ
                strSQL = "delete from lib_ptdefinition"

                OraCmd.Parameters.Clear()

                OraCmd.CommandText = strSQL
                OraCmd.ExecuteNonQuery()

                OraTran.Commit()

                blnResult = True

            Catch ex As Exception
                OraTran.Rollback()
                blnResult = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", {"01", FormID, intSubFormID, "1"}) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                .CloseConn()
            End Try
        End With
        Return blnResult
    End Function

    ''' <summary>
    ''' Enter = Search
    ''' </summary>
    Private Sub txtPage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Setting Handled to True discards the keystroke, so the page box accepts only what
        ' CheckDigitOnly allows.
        Dim numKey As Int16 = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(numKey)
    End Sub

    Private Sub txtPage_GotFocus(sender As Object, e As System.EventArgs) Handles txtPage.GotFocus
        Call ChangeKeyBoard("E")
    End Sub

    ''' <summary>
    ''' เปลี่ยน/ตรวจสอบ ภาษาในการพิมพ์
    ''' </summary>
    ''' <param name="PressKey"></param>
    ''' <remarks></remarks>
    Public Sub ChangeKeyBoard(PressKey As String)
        Dim ret As Integer
        ' UCase makes "t" and "T" pick the first layout; any other value, such as the "E" passed
        ' on focus, picks the second.
        If UCase(PressKey) = "T" Then
            ret = LoadKeyboardLayout("0000041e", 1)
        Else
            ret = LoadKeyboardLayout("00000409", 1)
        End If
    End Sub

    ''' <summary>
    ''' ตรวจสอบว่าเป็นตัวเลข กรอง space 
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckDigitOnly(index As Integer) As Boolean

        ' Returns True to reject a key. Example: "a" (code 97) falls to Case Else and is
        ' discarded, while "5", Backspace, Enter and "." pass.
        Select Case index
            Case Asc("0") To Asc("9")
                Return False

            Case Asc(vbBack), Asc(vbCr), Asc(".")
                Return False

            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' FirtPage , End Page 
    ''' New Page
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Navigate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click, btnPrv.Click, btnLastPage.Click, btnFirstPage.Click

        ' Select Case True runs the first Case whose reference test matches the button that raised
        ' the event.
        Select Case True
            Case sender Is btnFirstPage
                pageNo = 1
            Case sender Is btnPrv
                pageNo -= 1
            Case sender Is btnNext
                pageNo += 1
            Case sender Is btnLastPage
                pageNo = pageMax
        End Select

        Call Reload_PatronPolicy()

    End Sub

    ''' <summary>
    ''' Loads pageNo again for the chosen view and the filter in cmb1, so every paging path keeps
    ''' both.
    ''' </summary>
    Private Sub Reload_PatronPolicy()
        ' The patron type view is used only when rdb13 is checked; otherwise the location view is
        ' used.
        Call Load_PatronPolicy(If(rdb13.Checked, POType.pttype, POType.location), Convert.ToString(cmb1.SelectedValue))
    End Sub

    Private Sub txtPage_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim page As Integer
            ' NumberStyles.Number accepts group separators, so text such as "1,234" written by the
            ' #,##0 format parses back.
            If Integer.TryParse(txtPage.Text, Globalization.NumberStyles.Number, Nothing, page) Then

                ' Out-of-range entries are clamped before loading; with pageMax 3, typing 7
                ' becomes "3" and loads page 3.
                If page <= 0 Then
                    txtPage.Text = "1"
                ElseIf page > pageMax Then
                    txtPage.Text = Math.Abs(pageMax).ToString("#,##0")
                End If
                pageNo = CInt(txtPage.Text)
                Call Reload_PatronPolicy()
            Else
                ' Text that does not parse is replaced by the current page number, and nothing is
                ' reloaded.
                txtPage.Text = pageNo.ToString("#,##0")

            End If
        End If
    End Sub

    Private Sub cboRowPerPage_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRowPerPage.SelectedIndexChanged

        Try
            Dim cbo As ToolStripComboBox = CType(sender, ToolStripComboBox)
            ' The list items are page sizes read as integers. pageNo returns to 1 because a larger
            ' size can make the old page number exceed the new pageMax.
            perPage = CInt(cboRowPerPage.SelectedItem)
            pageNo = 1
            Cursor = Cursors.WaitCursor

            Call Reload_PatronPolicy()

        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
