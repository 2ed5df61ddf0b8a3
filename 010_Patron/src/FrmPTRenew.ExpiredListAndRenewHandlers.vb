' Renews library patrons and lists patrons who have expired or are about to expire. A single
' patron is renewed after a code lookup sets the form's userid and loads the patron. A whole
' patron type is renewed by renewPTType, and a faculty or program by renewfac once a tree dialog
' has set facID and progID. The expired list is fetched once into dtuserexpired and paged in
' memory: rowCounte, pageRowe, pageNoe and pageCounte are shared by every paging handler. Entered
' dates are written as yyyyMMdd strings into form fields such as newexpired and newfacexpired
' before the renew routine runs.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports Oracle.ManagedDataAccess.Client
Partial Public Class FrmPTRenew
    Inherits _inheritForm
    Implements ItfPatronRenew, ItfPatron

    ''' <summary>
    ''' Sets one new start date, status and expiry for many patrons inside one transaction, then
    ''' writes one RENEW history row per patron id. With updateall a single UPDATE covers the whole
    ''' selected patron type. Otherwise one UPDATE runs for each id in userid. Returns False after
    ''' any warning or rollback, and True after a commit.
    ''' </summary>
    Private Function renewPTType(ByVal updateall As Boolean, Optional userid As List(Of String) = Nothing) As Boolean
        ' This local datenow hides the form field of the same name. The "yyy" specifier pads the
        ' year to at least three digits, so a four-digit year gives eight characters, e.g.
        ' 20240315.
        Dim datenow As String = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
        Dim timenow As String = DateTime.GetServerDateTime("HH24MISS", True)
        Dim statusid As String
        Dim dbx As New DbExecute
        ' Both sides are fixed-length yyyyMMdd strings, so string order matches date order. With
        ' today at 20240315 and newexpired at 20240301 the status becomes "2". An empty
        ' newexpired, or any date from today onward, gives "1".
        If newexpired <> "" And datenow > newexpired Then
            statusid = "2"
        Else
            statusid = "1"
        End If
        ' The checked radio button widens both the id lookup and the UPDATE filters below from
        ' userstatus 1 alone to 1 and 2. This keeps the selected rows and the updated rows alike.
        Dim onlynormalexpired As Boolean = rbtstsNormalexpired.Checked
        Dim totalrecord As Integer
        ' With no ids passed in, the ids come from every patron of the type chosen in cboPTType
        ' under the same status filter. No rows ends the call with a warning before any update.
        If IsNothing(userid) Then  'userid in pttype 
            userid = New List(Of String)
            Dim str As String = ""
            str = "select userid from lib_ptuser"
            str += " where pttypeid = :pttypeid "
            If onlynormalexpired Then
                str += " and userstatus in (1,2)"
            Else
                str += " and userstatus = 1"
            End If
            Dim dt As DataTable = dbx.GetRows(str, New SQLParam(":pttypeid", cboPTType.SelectedValue.ToString, OracleDbType.Varchar2, 100))
            If dbx.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 11, 0) & vbCrLf & dbx.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If dt.Rows.Count = 0 Then
                    MessageBox.Show(getMessage("ไม่มีข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    For Each dr As DataRow In dt.Rows
                        userid.Add(dr("USERID").ToString)
                    Next
                End If
            End If
        End If
        If IsNothing(userid) Then
            MessageBox.Show(getMessage("ไม่มีข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        totalrecord = 0
        ' A new DbExecute owns the connection for the transaction. The Finally block closes it on
        ' both commit and rollback.
        dbx = New DbExecute
        If dbx.OpenConn() Then
            Dim cmd As OracleCommand = dbx.Conn.CreateCommand
            Dim trans As OracleTransaction = dbx.Conn.BeginTransaction
            cmd.Transaction = trans
            Try
                Dim actionid As Integer

                If updateall Then
                    strSQL = "update lib_ptuser"
                    strSQL += " set startdate = :startdate ,"
                    strSQL += " userstatus = :statusid ,"
                    strSQL += " status = :status ,"
                    strSQL += " expiredate = :expiredate "
                    strSQL += " where pttypeid = :pttypeid "
                    If onlynormalexpired Then
                        strSQL += " and userstatus in (1,2)"
                    Else
                        strSQL += " and userstatus = 1"
                    End If

                    cmd.CommandText = strSQL
                    ' These adds follow the placeholders' order in the text, because ODP.NET binds
                    ' by position unless BindByName is set. Keep the order matching if the SQL
                    ' changes.
                    cmd.Parameters.Add(":startdate", datenow)
                    cmd.Parameters.Add(":statusid", statusid)
                    cmd.Parameters.Add(":status", statusid)
                    cmd.Parameters.Add(":expiredate", newexpired)
                    cmd.Parameters.Add(":pttypeid", cboPTType.SelectedValue.ToString)
                    totalrecord = cmd.ExecuteNonQuery
                Else
                    strSQL = "update lib_ptuser"
                    strSQL += " set startdate = :startdate ,"
                    strSQL += " userstatus = :statusid ,"
                    strSQL += " status = :status ,"
                    strSQL += " expiredate = :expiredate "
                    strSQL += " where userid = :userid "
                    If onlynormalexpired Then
                        strSQL += " and userstatus in (1,2)"
                    Else
                        strSQL += " and userstatus = 1"
                    End If
                    Dim totalupdate As Integer = 0
                    ' totalrecord sums the rows each per-id UPDATE changed. An id whose status
                    ' falls outside the filter adds 0.
                    For Each uid As String In userid

                        ' Clearing first stops each pass from stacking a second set of parameters
                        ' onto the reused command.
                        cmd.Parameters.Clear()
                        cmd.CommandText = strSQL
                        cmd.Parameters.Add(":startdate", datenow)
                        cmd.Parameters.Add(":statusid", statusid)
                        cmd.Parameters.Add(":status", statusid)
                        cmd.Parameters.Add(":expiredate", newexpired)
                        cmd.Parameters.Add(":userid", uid)
                        totalupdate = cmd.ExecuteNonQuery
                        totalrecord += totalupdate
                    Next
                End If
                ' A history row is inserted for each id in the list, whether or not its UPDATE
                ' changed a row. All of them share the server date and time read at the start of
                ' the call.
                strSQL = "insert into lib_ptuserhistory ( actdate, acttime, officerid, ptactionid, userid) "
                strSQL += " values  ( :actdate , :acttime, :officerid, :ptactionid, :userid )"
                actionid = PTUser.PTACTType.RENEW
                Dim totalrecord1 As Integer = 0
                For Each uid As String In userid
                    cmd.CommandText = strSQL
                    ' This also drops the UPDATE parameters left on the command from the branch
                    ' above.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":actdate", datenow)
                    cmd.Parameters.Add(":acttime", timenow)
                    cmd.Parameters.Add(":officerid", PtMod.OfficerID)
                    cmd.Parameters.Add(":ptactionid", actionid)
                    cmd.Parameters.Add(":userid", uid)
                    totalrecord1 += cmd.ExecuteNonQuery
                Next
                ' The commit comes only after every update and insert has run, so a failure on any
                ' id leaves no patron renewed.
                trans.Commit()
                Me.DialogResult = DialogResult.OK
                MessageBox.Show(getMessage("บันทึกข้อมูลสำเร็จ") & " " & totalrecord & " " & getMessage("รายการ"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Clear()
            Catch ex As Exception
                ' The Return inside Catch still runs Finally, so the connection is closed before
                ' False is returned.
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 11, 0) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbx.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 11, 0) & vbCrLf & dbx.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Resets the single-patron fields and replaces user with an empty PTUser, so a later renewal
    ''' has no patron loaded.
    ''' </summary>
    Private Sub Clear()
        Me.txtUserCode.Text = ""
        Me.txtUser.Text = ""
        Me.txtuserType.Text = ""
        ' btnRenew_Click checks for this exact placeholder to tell whether a patron is loaded.
        Me.txtexpiredate.Text = "--/--/--"
        dtpSetExpire.Value = Date.Now
        Me.user = New PTUser
    End Sub
    ''' <summary>
    ''' Returns "" on a query error, when no row is found, or on an exception; the errors also raise
    ''' a message box. PtMod.GetFacultySQL supplies the query text and is handed var, which then
    ''' goes to GetRows with it. Only the first row's FACULTYNAME is read.
    ''' </summary>
    Public Function getFacultyName(ByVal facID As String) As String Implements ItfPatronRenew.getFacultyName
        getFacultyName = ""
        Dim var() As SQLParam = Nothing
        Try

            strSQL = PtMod.GetFacultySQL(facID, var)
            Dim dbx As New DbExecute
            Dim dt As DataTable = dbx.GetRows(strSQL, var)
            If dbx.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, FormID, "1") & vbCrLf & dbx.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            Else
                If dt.Rows.Count = 0 Then
                    Exit Function
                End If
                getFacultyName = dt.Rows(0)("FACULTYNAME").ToString
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, FormID, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Works like getFacultyName, but an empty result also shows a message built from
    ''' lblProgramName's text. It still queries when ProgID is "", as it is for a faculty-level
    ''' selection.
    ''' </summary>
    Public Function getProgramName(ByVal ProgID As String) As String Implements ItfPatronRenew.getProgramName
        getProgramName = ""
        Dim var() As SQLParam = Nothing
        Try
            strSQL = PtMod.GetProgramSQL(ProgID, var)
            Dim dbx As New DbExecute
            Dim dt As DataTable = dbx.GetRows(strSQL, var)
            If dbx.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 13, "1") & vbCrLf & dbx.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            Else
                If dt.Rows.Count = 0 Then
                    MessageBox.Show(getMessage("ค้นพบ จำนวน {0} รายการ", lblProgramName.Text))
                    Exit Function
                Else
                    getProgramName = dt.Rows(0)("PROGRAMNAME").ToString
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 13, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' A row index of -1 is the header row, so it is ignored. The row's user code goes through the
    ''' same lookup and LoadUser path as typing the code by hand.
    ''' </summary>
    Private Sub dgvExpired_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExpired.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The tab is shown first: Mono shows no text set in a tab page's boxes before their first showing.
        TabControl1.SelectedIndex = 2
        txtUserCode.Text = dgvExpired.Item("colUsercode", e.RowIndex).Value.ToString
        userid = PTUser.getUserid(txtUserCode.Text)
        If userid <> "" Then
            LoadUser()
        End If
    End Sub
#Region "Userexpired"
    ''' <summary>
    ''' The box shows pages counted from 1, while ShowuserexpiredPage takes a 0-based index, so
    ''' typing 3 shows index 2. Text that is not a number is ignored.
    ''' </summary>
    Private Sub txtPagee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPagee.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim pagee1 As Integer
            Dim pageValue As Integer
            If Integer.TryParse(txtPagee.Text, pageValue) Then
                ' Zero or a negative number leaves pagee1 at 0, so the first page is shown. A
                ' number past the last page makes the row loop below run zero times, which leaves
                ' the grid empty.
                If pageValue > 0 Then
                    pagee1 = pageValue - 1
                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ShowuserexpiredPage(pagee1)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Draws one page of dtuserexpired into dgvExpired and sets the page label, page box and
    ''' navigation buttons to match. It queries nothing for the list itself. It does query per row
    ''' for the faculty or agency name.
    ''' </summary>
    Private Sub ShowuserexpiredPage(ByVal page As Integer)
        pageNoe = page
        pageRowe = CInt(cboRowPerPagee.SelectedItem)
        ' "/" is floating division here, so 45 rows at 20 per page give Ceiling(2.25) = 3 pages.
        ' No rows give 0 pages.
        pageCounte = Math.Ceiling(rowCounte / pageRowe)
        If dtuserexpired Is Nothing OrElse dtuserexpired.Rows.Count = 0 Then
            dgvExpired.Rows.Clear()
        Else
            dgvExpired.Rows.Clear()
            Dim dt As DataTable = dtuserexpired
            Dim maxRow As Integer
            ' maxRow is the last row index on this page, capped at the last row. For 45 rows, 20
            ' per page and page index 2, the start is 40 and 59 is not below 45, so maxRow is 44
            ' and rows 40 to 44 are shown.
            If (pageRowe * (pageNoe + 1) - 1) < rowCounte Then
                maxRow = (pageRowe * (pageNoe + 1) - 1)
            Else
                maxRow = rowCounte - 1
            End If
            Dim faculty As String()
            Dim str As String = ""
            For i As Integer = pageRowe * pageNoe To maxRow
                faculty = {"", "", ""}

                If IsDBNull(dtuserexpired.Rows(i)("expiredate")) Then
                    str = ""
                Else
                    str = CDate(DateTime.to_ShortDate(dtuserexpired.Rows(i)("expiredate").ToString)).ToString("dd MMM yyyy")
                End If
                ' For ptgid "1" the shown name comes from a chain of three lookups: agency id from
                ' userid, its root, then the root's name. For "2" it is the faculty name. Any
                ' other ptgid leaves the column blank.
                Select Case dtuserexpired.Rows(i)("ptgid").ToString
                    Case "1"
                        faculty(0) = getagencies(dtuserexpired.Rows(i)("userid").ToString)
                        faculty(1) = getAgenciesRoot(faculty(0))
                        faculty(2) = getagenciesName(faculty(1))
                    Case "2"
                        faculty(0) = getfaculty(dtuserexpired.Rows(i)("userid").ToString)
                        faculty(2) = getFacultyName(faculty(0))
                End Select
                ' The first cell is the unchecked selection box. The second is a running number
                ' across pages, so page index 1 at 20 rows starts at 21.
                dgvExpired.Rows.Add(New Object() {False,
                                    (i + 1).ToString,
                                    dtuserexpired.Rows(i)("userid"),
                                    dtuserexpired.Rows(i)("barcode"),
                                    dtuserexpired.Rows(i)("prefix").ToString & dtuserexpired.Rows(i)("fname").ToString & " " & dtuserexpired.Rows(i)("lname").ToString,
                                    dtuserexpired.Rows(i)("pttypename"),
                                    faculty(2),
                                    str,
                                    dtuserexpired.Rows(i)("ptgid")})
            Next
            dt = Nothing
        End If
        lblAllpagee.Text = "/" & pageCounte
        If pageCounte > 1 Then
            txtPagee.Text = pageNoe + 1
            txtPagee.Enabled = True
        Else
            txtPagee.Text = pageNoe + 1
            txtPagee.Enabled = False
        End If
        ' The Previous and Next handlers do no bounds checks of their own; they rely on these
        ' buttons being disabled on the first and last pages.
        If pageNoe = 0 Then
            btnFirstPagee.Enabled = False
            btnPrve.Enabled = False
        Else
            btnFirstPagee.Enabled = True
            btnPrve.Enabled = True
        End If
        If pageRowe * (pageNoe + 1) < rowCounte Then
            btnLastPagee.Enabled = True
            btnNexte.Enabled = True
        Else
            btnLastPagee.Enabled = False
            btnNexte.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This is the only place the expired list is fetched and counted. The paging handlers reuse
    ''' dtuserexpired and rowCounte until this runs again.
    ''' </summary>
    Private Sub ShowUserExpired(Optional ByVal searchtypeid As String = "", Optional ByVal val As String = "")
        UserExpired(searchtypeid, val)
        rowCounte = dtuserexpired.Rows.Count
        pageNoe = 0
        ShowuserexpiredPage(pageNoe)
    End Sub
    ''' <summary>
    ''' A new page size can leave the current index past the last page, so the view returns to the
    ''' first page.
    ''' </summary>
    Private Sub cboRowPerPagee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRowPerPagee.SelectedIndexChanged
        pageNoe = 0
        ShowuserexpiredPage(pageNoe)
    End Sub
    Private Sub btnFirstPagee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirstPagee.Click
        pageNoe = 0
        ShowuserexpiredPage(pageNoe)
    End Sub
    Private Sub btnPrve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrve.Click
        pageNoe -= 1
        ShowuserexpiredPage(pageNoe)
    End Sub
    Private Sub btnNexte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNexte.Click
        pageNoe += 1
        ShowuserexpiredPage(pageNoe)
    End Sub
    Private Sub btnLastPagee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLastPagee.Click
        ' For 45 rows at 20 per page this gives index 2, the third and last page.
        pageNoe = pageCounte - 1
        ShowuserexpiredPage(pageNoe)
    End Sub
    ''' <summary>
    ''' An empty box on Enter reloads the unfiltered list. A filter kind must be chosen in
    ''' cbosfilter before any text is searched.
    ''' </summary>
    Private Sub txtsfilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsfilter.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If txtsfilter.Text.Trim = "" Then
                ShowUserExpired()
                Exit Sub
            End If
            If cbosfilter.SelectedIndex = -1 Then
                MessageBox.Show(getMessage("โปรดระบุข้อมูลที่ต้องการกรอง"))
                cbosfilter.Select()
                Exit Sub
            End If
            ' Only the first two filter rows from Load_combofilter search by the typed text. The
            ' other kinds take their value from the patron-type combo or the date picker handlers
            ' below.
            If cbosfilter.SelectedValue.ToString = "1" OrElse cbosfilter.SelectedValue.ToString = "2" Then 'searchbyid or name
                ShowUserExpired(cbosfilter.SelectedValue.ToString, txtsfilter.Text.Trim)
            Else
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passes the type combo's selected value together with whatever filter kind is selected in
    ''' cbosfilter.
    ''' </summary>
    Private Sub cbospttype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbospttype.SelectedIndexChanged
        If cbosfilter.SelectedIndex = -1 Then
            Exit Sub
        End If
        If cbospttype.SelectedIndex = -1 Then
            Exit Sub
        Else
            ShowUserExpired(cbosfilter.SelectedValue.ToString, cbospttype.SelectedValue.ToString)
        End If
    End Sub
    Private Sub dtpsexpiredate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpsexpiredate.ValueChanged
        If cbosfilter.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' This format string has four y's and yields an eight-character date, e.g. 20240315,
        ' paired with the selected filter kind.
        ShowUserExpired(cbosfilter.SelectedValue.ToString, dtpsexpiredate.Value.ToString("yyyyMMdd"))
    End Sub
#End Region

    ''' <summary>
    ''' Same flow as dgvExpired_CellDoubleClick, but it reads the code from the colWUsercode column.
    ''' </summary>
    Private Sub dgvWillExpire_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWillExpire.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The tab is shown first: Mono shows no text set in a tab page's boxes before their first showing.
        TabControl1.SelectedIndex = 2
        txtUserCode.Text = dgvWillExpire.Item("colWUsercode", e.RowIndex).Value.ToString
        userid = PTUser.getUserid(txtUserCode.Text)
        If userid <> "" Then
            LoadUser()
        End If
    End Sub
#Region "UserWillExpire"
    ''' <summary>
    ''' A start date later than the end date is refused. Equal dates pass.
    ''' </summary>
    Private Sub btnMemberWillExpire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMemberWillExpire.Click
        If dtpRangeStart.Value > dtpRangeEnd.Value Then
            MessageBox.Show(getMessage("โปรดกำหนดวันที่ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ShowUserWillexpire()
    End Sub
#End Region
    Private Sub btnData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnData.Click
        If txtUserCode.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblUsercode.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The patron is built from the form's userid, which the last code lookup set, not from the
        ' text in the box.
        Dim pt As New PTUser(userid)
        Dim frm As New FrmPTMember(2, pt.Memberid)
        frm.WindowState = FormWindowState.Normal
        frm.ShowDialog()
    End Sub

    Private Sub txtUserCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserCode.KeyDown
        If txtUserCode.Text <> "" Then
            If e.KeyCode = Keys.Enter Then
                ' The code is passed through PtMod.cleanStr before the lookup. The grid
                ' double-click handlers pass the cell text as it is.
                userid = PTUser.getUserid(PtMod.cleanStr(txtUserCode.Text))
                If userid <> "" Then
                    LoadUser()
                Else
                    ' A code that finds no patron lets the patron shown before go, so that
                    ' the renewal does not fall on him.
                    Me.user = New PTUser
                    Me.txtUser.Text = ""
                    Me.txtuserType.Text = ""
                    Me.txtexpiredate.Text = "--/--/--"
                End If
            End If
        End If
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Fills the form fields datenow and newexpired, then asks for confirmation and calls renew.
    ''' With rbtset unchecked newexpired is "", and renewPTType then picks status "1".
    ''' </summary>
    Private Sub btnRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenew.Click
        If txtUserCode.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblUsercode.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If rbtset.Checked Then
            datenow = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
            ' Both are eight-character yyyyMMdd strings, and >= refuses today as well. With today
            ' at 20240315, picking 20240315 is rejected.
            If datenow >= dtpSetExpire.Value.ToString("yyyMMdd") Then
                MessageBox.Show(getMessage("โปรดระบุวันที่ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            newexpired = dtpSetExpire.Value.ToString("yyyMMdd")
            ' The extra Yes/No question is asked only when a patron is loaded and the current
            ' expiry is later than the chosen date. Answering No cancels before the main
            ' confirmation.
            If txtexpiredate.Text <> "--/--/--" Then
                ' The loaded patron's date, not the box's long date: Mono writes Thai long dates
                ' without month names, which cannot be read back.
                If CDate(Dates.DateTime.to_ShortDate(user.UserExpireDate)) > dtpSetExpire.Value Then
                    If MessageBox.Show(getMessage("วันหมดอายุสมาชิกเดิม มากกว่า ที่กำหนดใหม่ ต้องการเปลี่ยนแปลงหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If


        Else
            newexpired = ""
        End If

        ' renew runs only on Yes. newexpired keeps its value either way.
        If MessageBox.Show(getMessage("คุณต้องการต่ออายุสมาชิกห้องสมุด ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            renew()
        End If
    End Sub
#Region "Renew faculty"
    ''' <summary>
    ''' One handler serves both toolbar buttons and tells them apart by the sender's Name. facID
    ''' must already be set by btnSelectFacculty_Click.
    ''' </summary>
    Private Sub btnFacRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFacRenewSelect.Click, tsbFacRenewAll.Click
        If facID = "" Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblfacultyName.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If rbtfacset.Checked Then
            datenow = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
            ' Unlike btnRenew_Click only a strictly earlier date is refused, so a date equal to
            ' today passes here.
            If datenow > dtpfacSetExpire.Value.ToString("yyyMMdd") Then
                MessageBox.Show(getMessage("โปรดระบุวันที่ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            newfacexpired = dtpfacSetExpire.Value.ToString("yyyMMdd")
        Else
            newfacexpired = ""
        End If
        If MessageBox.Show(getMessage("คุณต้องการต่ออายุสมาชิกห้องสมุด ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim result As Boolean = False
        Dim key As String = CType(sender, ToolStripButton).Name
        Select Case key
            Case tsbFacRenewAll.Name  'renew all
                result = renewfac(True, Nothing)
            Case tsbFacRenewSelect.Name 'renew some
                ' Each early exit here resets the cursor, because WaitCursor was set above.
                If dgvfac.Rows.Count = 0 Then
                    MessageBox.Show("ไม่มีข้อมูล")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Dim lstuid As List(Of String) = getfacultyuserselect()
                If IsNothing(lstuid) OrElse lstuid.Count = 0 Then
                    MessageBox.Show("โปรดระบุรหัสสมาชิกที่ต้องการต่ออายุ")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                result = renewfac(False, lstuid)
        End Select
        ' On success the faculty list is redrawn through btnFacultyView's click handler, so the
        ' renewed rows show their new state.
        If result Then
            btnFacultyView.PerformClick()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns the ids of rows whose first cell is checked. An empty list means nothing was
    ''' checked, and Nothing means an exception occurred. The caller treats both as nothing
    ''' selected.
    ''' </summary>
    Public Function getfacultyuserselect() As List(Of String)
        Dim lst As New List(Of String)
        Try
            ' EndEdit commits a pending checkbox edit, so a box clicked just before the button
            ' counts.
            dgvfac.EndEdit()
            For Each dr As DataGridViewRow In dgvfac.Rows
                ' CBool of an unset cell value gives False, so a row never touched counts as
                ' unchecked.
                If CBool(dr.Cells(0).Value) Then
                    lst.Add(dr.Cells("colfacuserid").Value.ToString)
                End If
            Next
            dgvfac.Update()
        Catch ex As Exception
            Return Nothing
        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Both name boxes are cleared before the dialog opens. After a Cancel or Retry they stay
    ''' empty, while facID and progID keep their earlier values.
    ''' </summary>
    Private Sub btnSelectFacculty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFacculty.Click
        txtfacultyName.Text = ""
        txtProgramName.Text = ""
        Dim frm As New Patron.FrmTrvSearchFaculty
        Dim res As DialogResult = frm.ShowDialog
        Select Case res
            Case DialogResult.OK
                If frm.selectedNode <> " " Then
                    Dim idstr As String = frm.selectedNode
                    ' A two-part node such as "12 34" sets facID to 12 and progID to 34. Any other
                    ' part count takes the first part as the faculty and clears progID.
                    Dim id() As String = idstr.Split(" ")
                    If id.Length = 2 Then  'program level
                        facID = id(0)
                        progID = id(1)
                    Else 'faculty level
                        facID = id(0)
                        progID = ""
                    End If
                    txtfacultyName.Text = getFacultyName(facID)
                    txtProgramName.Text = getProgramName(progID)
                End If
            Case DialogResult.Retry
        End Select
        frm.Close()
    End Sub


#End Region

    ''' <summary>
    ''' Builds the filter kinds in memory with ids 1 to 4; the filter handlers compare the selected
    ''' value against these ids.
    ''' </summary>
    Private Sub Load_combofilter()
        Try
            Dim dbx As New DbExecute
            Dim dt As New DataTable
            dt.Columns.Add("id")
            dt.Columns.Add("type")
            dt.Rows.Add(New Object() {1, getMessage("รหัสสมาชิก")})
            dt.Rows.Add(New Object() {2, getMessage("ชื่อสมาชิก")})
            dt.Rows.Add(New Object() {3, getMessage("ประเภทสมาชิก")})
            dt.Rows.Add(New Object() {4, getMessage("วันหมดอายุสมาชิก")})
            If dbx.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 14, "0") & dbx.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not IsNothing(dt) Then
                    cbosfilter.DataSource = dt
                    cbosfilter.ValueMember = "id"
                    cbosfilter.DisplayMember = "type"
                    ' Nothing is selected at start, so the filter handlers, which exit on index
                    ' -1, do nothing until a kind is picked.
                    cbosfilter.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 14, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
