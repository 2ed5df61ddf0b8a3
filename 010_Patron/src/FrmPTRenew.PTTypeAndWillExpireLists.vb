' Lets staff renew library members by member type, and pages through two member lists: members
' whose expiry is near and members of a chosen type. Each list is loaded once into a DataTable
' (dtuserwillexpired, dtuserpttype) and its row count is cached (rowCount, trowCount). The Show...
' methods then copy one page of rows into the grid, using pageNo/pageRow/pageCount or their
' t-prefixed counterparts as shared form state. Navigation buttons and page boxes only change the
' page number and call the page method again, so a list must be loaded and its count set before
' paging. A renewal that succeeds reloads the type list by clicking the view button, and the sort
' choice for that list lives in saved settings.
Imports Patron.PtMod
Imports BelsaVik
Imports BelsaVik.Dates
Imports BelsaVik.Database
Imports System.Data.SqlClient
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Partial Public Class FrmPTRenew
    Inherits _inheritForm
    Implements ItfPatronRenew
    Implements ItfPatron
    ''' <summary>
    ''' Binds one member-type table to both cboPTType, used for renewal, and cbospttype, used as a
    ''' search filter. The error code is built from "08", FormID and step 14, with suffix "0" for a
    ''' database error and "2" for an exception.
    ''' </summary>
    Private Sub Load_ComboPTType()

        Try
            Dim db As New DbExecute
            Dim dtPTType As DataTable = db.GetRows(GetPTTypeSQL("", "", Nothing))

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 14, "0") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Not IsNothing(dtPTType) Then
                cboPTType.DataSource = dtPTType
                cboPTType.ValueMember = "PTTYPEID"
                cboPTType.DisplayMember = "PTTYPENAME"
                ' Leaving nothing selected means the renew and view handlers, which stop when
                ' SelectedIndex is -1, make the user pick a type first.
                cboPTType.SelectedIndex = -1

                cbospttype.DataSource = dtPTType
                cbospttype.ValueMember = "PTTYPEID"
                cbospttype.DisplayMember = "PTTYPENAME"
                cbospttype.SelectedIndex = -1
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 14, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Both toolbar buttons share this handler, and the sender's Name decides between renewing
    ''' every member of the type and renewing only the ticked rows.
    ''' </summary>
    Private Sub btnPTTypeRenew_Click(sender As Object, e As EventArgs) Handles tsbrenewpttypeall.Click, tsbrenewpttypeselect.Click
        If cboPTType.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดระบุ") & lblPTType.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A fixed expiry date is compared with today's server date as year-first digit strings of
        ' the same format, so for example 20231231 is smaller than 20240105 and is rejected.
        If rbtpttypeset.Checked Then
            datenow = CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)).ToString("yyyMMdd")
            If datenow > dtpPTTypeSetExpire.Value.ToString("yyyMMdd") Then
                MessageBox.Show(getMessage("โปรดระบุวันที่ให้ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' newexpired is a form field holding the chosen date for the renewal step, and the
            ' empty string marks the other option.
            newexpired = dtpPTTypeSetExpire.Value.ToString("yyyMMdd")
        Else
            newexpired = ""
        End If

        ' One of the two status options must be checked, and the same radio buttons also set the
        ' status filter in UserPTType.
        If Not rbtstsNormal.Checked AndAlso Not rbtstsNormalexpired.Checked Then
            MessageBox.Show("โปรดระบุสถานะสมาชิกที่ต้องการให้อัพเดทข้อมูล")
            Exit Sub
        End If

        ' Answering No returns before the wait cursor is set, so no cursor reset is needed here.
        If MessageBox.Show(getMessage("คุณต้องการต่ออายุสมาชิกห้องสมุด ใช่หรือไม่?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim renewready As Boolean = False
        Dim btn As ToolStripButton = DirectCast(sender, System.Windows.Forms.ToolStripButton)
        Select Case btn.Name
            Case tsbrenewpttypeall.Name
                renewready = renewPTType(True, Nothing)
            Case tsbrenewpttypeselect.Name
                ' Each early exit from here on puts back the default cursor, because the wait
                ' cursor was set above.
                If dgvuserpttype.Rows.Count = 0 Then
                    MessageBox.Show("ไม่มีข้อมูล")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' getpttypeuserselect returns Nothing if reading the grid throws, so Nothing and
                ' an empty list both stop the renewal.
                Dim lstuserid As List(Of String) = getpttypeuserselect()
                If IsNothing(lstuserid) OrElse lstuserid.Count = 0 Then
                    MessageBox.Show("โปรดระบุรหัสสมาชิกที่ต้องการต่ออายุ")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If IsNothing(lstuserid) OrElse lstuserid.Count = 0 Then Exit Sub
                renewready = renewPTType(False, lstuserid)

        End Select

        ' Reloads the type list from the database so the grid shows the renewed rows, but only
        ' when renewPTType reports success.
        If renewready Then
            btnpttypeview.PerformClick()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns the userid of every grid row whose first cell, the checkbox, is true. Only the
    ''' current page is ever in dgvuserpttype, so ticks can only come from that page. EndEdit
    ''' commits a checkbox still in edit mode, so the last click is counted.
    ''' </summary>
    Public Function getpttypeuserselect() As List(Of String)
        Dim lstuser As New List(Of String)
        Try
            dgvuserpttype.EndEdit()
            For Each row As DataGridViewRow In dgvuserpttype.Rows
                If CBool(row.Cells(0).Value) Then
                    lstuser.Add(row.Cells("colpttypeuserid").Value.ToString)
                End If
            Next
            dgvuserpttype.Update()

        Catch ex As Exception
            Return Nothing
        End Try
        Return lstuser
    End Function
    ''' <summary>
    ''' Filter value 1 or 2 shows the text box, 3 shows the type combo and 4 shows the date picker.
    ''' Any other value leaves visibility as it was.
    ''' </summary>
    Private Sub cbofilter_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbosfilter.SelectionChangeCommitted
        Dim stype As String = cbosfilter.SelectedValue.ToString
        Select Case CInt(cbosfilter.SelectedValue)
            Case 1, 2
                txtsfilter.Visible = True
                cbospttype.Visible = False
                dtpsexpiredate.Visible = False
            Case 3
                txtsfilter.Visible = False
                cbospttype.Visible = True
                dtpsexpiredate.Visible = False
            Case 4
                txtsfilter.Visible = False
                cbospttype.Visible = False
                dtpsexpiredate.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' The row count is cached before paging because ShowUserWillExpiredPage works out pageCount
    ''' from rowCount, not from the table.
    ''' </summary>
    Private Sub ShowUserWillexpire()
        UserWillExpire()
        rowCount = dtuserwillexpired.Rows.Count
        pageNo = 0
        ShowUserWillExpiredPage(pageNo)
    End Sub
    ''' <summary>
    ''' A new page size starts again at the first page, since the old page index may be past the new
    ''' last page.
    ''' </summary>
    Private Sub cboRowPerPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRowPerPage.SelectedIndexChanged
        pageNo = 0
        ShowUserWillExpiredPage(pageNo)
    End Sub
    Private Sub btnFirstPage_Click(sender As Object, e As EventArgs) Handles btnFirstPage.Click
        pageNo = 0
        ShowUserWillExpiredPage(pageNo)
    End Sub
    ''' <summary>
    ''' Previous and Next depend on ShowUserWillExpiredPage turning these buttons off at the first
    ''' and last page.
    ''' </summary>
    Private Sub btnPrv_Click(sender As Object, e As EventArgs) Handles btnPrv.Click
        pageNo -= 1
        ShowUserWillExpiredPage(pageNo)
    End Sub
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pageNo += 1
        ShowUserWillExpiredPage(pageNo)
    End Sub
    Private Sub btnLastPage_Click(sender As Object, e As EventArgs) Handles btnLastPage.Click
        ' pageCount here is the value left by the last ShowUserWillExpiredPage call.
        pageNo = pageCount - 1
        ShowUserWillExpiredPage(pageNo)
    End Sub
    ''' <summary>
    ''' The search button reuses the user-code box's Enter handling by sending a fake Enter key
    ''' event.
    ''' </summary>
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        txtUserCode_KeyDown(sender, New KeyEventArgs(Keys.Enter))
    End Sub
    ''' <summary>
    ''' Opens the patron search dialog. OK with a non-empty sUserID loads that user, Retry shows a
    ''' message, and the dialog is disposed afterwards.
    ''' </summary>
    Private Sub lnkSearchPatron_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchPatron.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New FrmPTSearch
        Me.Cursor = Cursors.Default
        Select Case frm.ShowDialog
            Case DialogResult.OK
                userid = frm.sUserID
                If userid <> "" Then LoadUser()
            Case DialogResult.Retry
                MessageBox.Show(getMessage("ลองใหม่อีกครั้ง") & lblUsercode.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Shows one page of the expiring list. For example, with 45 rows and 20 per page, pageCount is
    ''' Ceiling(2.25) = 3, and page index 2 gives st = 40 and ed = min(59, 44) = 44, so rows 40 to
    ''' 44 are shown.
    ''' </summary>
    Private Sub ShowUserWillExpiredPage(ByVal page As Integer)
        pageNo = page
        pageRow = cboRowPerPage.SelectedItem
        pageCount = Math.Ceiling(rowCount / pageRow)
        If dtuserwillexpired Is Nothing OrElse dtuserwillexpired.Rows.Count = 0 Then
            dgvWillExpire.Rows.Clear()
        Else
            dgvWillExpire.Rows.Clear()
            With dtuserwillexpired
                Dim ed As Integer
                Dim st As Integer = pageRow * (pageNo)
                If pageRow * (pageNo + 1) - 1 < rowCount Then
                    ed = pageRow * (pageNo + 1) - 1
                Else
                    ed = rowCount - 1
                End If
                Dim tmpuser As String()
                Dim tmpDateExpired As Date
                Dim tmpdiff As Integer
                For i As Integer = st To ed
                    tmpuser = {"", "", ""}
                    tmpDateExpired = DateTime.to_ShortDate(dtuserwillexpired.Rows(i)("expiredate").ToString)
                    ' Day difference from the server date to the expiry date, so a positive number
                    ' means the date is still ahead.
                    tmpdiff = DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(DateTime.GetServerDateTime("dd/MM/yyyy", True)), tmpDateExpired)
                    ' Rows expiring more than 30 days ahead are skipped but still use up their
                    ' index, so a page can show fewer than pageRow rows and the number column
                    ' keeps the table position i+1.
                    If tmpdiff > 30 Then Continue For
                    ' Group "1" looks up agency, then its root, then the root's name; group "2"
                    ' looks up faculty, then its name. Other groups leave the organisation column
                    ' blank.
                    Select Case dtuserwillexpired.Rows(i)("ptgid").ToString
                        Case "1"
                            tmpuser(0) = getagencies(dtuserwillexpired.Rows(i)("userid").ToString)
                            tmpuser(1) = getAgenciesRoot(tmpuser(0))
                            tmpuser(2) = getagenciesName(tmpuser(1))
                        Case "2"
                            tmpuser(0) = getfaculty(dtuserwillexpired.Rows(i)("userid").ToString)
                            tmpuser(2) = getFacultyName(tmpuser(0))
                        Case Else
                    End Select

                    ' The column order must match the grid: unticked box, running number, userid,
                    ' barcode, prefix joined directly to the first name, type name, organisation
                    ' name, expiry as "dd MMM yyyy" in the UI culture, and ptgid.
                    dgvWillExpire.Rows.Add(
                        False,
                        (i + 1).ToString,
                        dtuserwillexpired.Rows(i)("userid"),
                        dtuserwillexpired.Rows(i)("barcode"),
                        dtuserwillexpired.Rows(i)("prefix").ToString & dtuserwillexpired.Rows(i)("fname").ToString & " " & dtuserwillexpired.Rows(i)("lname").ToString,
                        dtuserwillexpired.Rows(i)("pttypename"),
                        tmpuser(2), CDate(DateTime.to_ShortDate(dtuserwillexpired.Rows(i)("expiredate").ToString)).ToString("dd MMM yyyy", CultureInfo.CurrentUICulture),
                    dtuserwillexpired.Rows(i)("ptgid"))
                Next
            End With
        End If
        ' The page box shows the 1-based page and can only be edited when there is more than one
        ' page.
        lblAllpage.Text = "/" & pageCount
        If pageCount > 1 Then
            txtPage.Text = pageNo + 1
            txtPage.Enabled = True
        Else
            txtPage.Text = pageNo + 1
            txtPage.Enabled = False
        End If
        If pageNo = 0 Then
            btnFirstPage.Enabled = False
            btnPrv.Enabled = False
        Else
            btnFirstPage.Enabled = True
            btnPrv.Enabled = True
        End If
        ' Next and Last stay on while rows remain past this page. With 45 rows and 20 per page,
        ' page index 1 gives 40 < 45 (on) and page index 2 gives 60, which is not less than 45
        ' (off).
        If pageRow * (pageNo + 1) < rowCount Then
            btnLastPage.Enabled = True
            btnNext.Enabled = True
        Else
            btnLastPage.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' On Enter, text that is not a number does nothing, and a value of 0 or less leaves inx at 0,
    ''' which shows the first page.
    ''' </summary>
    Private Sub txtPage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Dim inx As Integer
        If e.KeyCode = Keys.Enter Then
            Dim pageValue As Integer
            If Integer.TryParse(txtPage.Text, pageValue) Then
                If pageValue > 0 Then
                    inx = pageValue - 1
                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ShowUserWillExpiredPage(inx)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Public Sub ChangeKeyBoard(ByVal PressKey As String)
        Dim sTmp As String
        Dim iTmp As Integer
        ' Any case of "T" picks the first layout, and any other key picks the second.
        ' LoadKeyboardLayout with KLF_ACTIVATE loads the layout and makes it active.
        If UCase(PressKey) = "T" Then
            sTmp = "0000041e" '//ไทย
            iTmp = LoadKeyboardLayout(sTmp, KLF_ACTIVATE)
        Else
            sTmp = "00000409" '//อังกฤษ
            iTmp = LoadKeyboardLayout(sTmp, KLF_ACTIVATE)
        End If
    End Sub
    ''' <summary>
    ''' Setting e.Handled to True throws the key away, so the three page boxes only take what
    ''' CheckDigitOnly lets through.
    ''' </summary>
    Private Sub txtamount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPagee.KeyPress, txtPage.KeyPress, txttPage.KeyPress
        Dim intCode As Int16 = Asc(e.KeyChar)
        e.Handled = CheckDigitOnly(intCode) '//กำหนดให้เป็นตัวเลข
    End Sub
    ''' <summary>
    ''' Returns True to block a key. Character codes 48 to 57, 8, 13 and 46 return False and pass;
    ''' for example 'a' (97) returns True and is dropped.
    ''' </summary>
    Public Function CheckDigitOnly(index As Integer) As Boolean
        Select Case index
            Case 48 To 57 '//กำหนดให้เป็นตัวเลข 
                Return False
            Case 8, 13, 46 '//กำหนดให้ BackSpace, Enter Key, (.) Key
                Return False
            Case Else
                Return True
        End Select
    End Function
    ''' <summary>
    ''' Caches trowCount and resets to the first page after loading, because ShowUserPTTYPE pages
    ''' from those fields.
    ''' </summary>
    Private Sub btnpttypeview_Click(sender As Object, e As EventArgs) Handles btnpttypeview.Click
        If cboPTType.SelectedIndex = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        UserPTType()
        trowCount = dtuserpttype.Rows.Count
        tpageNo = 0
        If trowCount = 0 Then
            lblresultpttype.Text = "ไม่มีข้อมูล"
        Else
            lblresultpttype.Text = ""
        End If
        ShowUserPTTYPE(tpageNo)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub UserPTType()
        ' A fresh empty table is set first, so callers can read Rows.Count even when this method
        ' exits early or fails.
        dtuserpttype = New DataTable
        If cboPTType.SelectedIndex = -1 Then Exit Sub
        Dim ssort As String = GetSetting("belsavik3_0", "ptsetting", "PTSortRenewby", "name")
        Dim sasc As String = GetSetting("belsavik3_0", "ptsetting", "PTSortRenew", "asc")
        ' The sort direction is pasted into the SQL text, so only "asc" or "desc" is let through.
        ' Any sort key other than "name" gives the expiry-first order.
        If sasc <> "asc" AndAlso sasc <> "desc" Then sasc = "asc"
        Try
            strSQL = " select u.userid,  u.barcode ,  u.expiredate,  g.ptgid,u.userstatus,  s.statusthainame,"
            ' Both culture branches use the same aliases (prefix, fname, lname, pttypename), so
            ' ShowUserPTTYPE reads the same column names either way.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= "  pf.prefixabbnameeng as prefix, p.fnameeng  as fname, p.lnameeng as lname, t.pttypenameeng as pttypename "
            Else
                strSQL &= "  pf.prefixabbnamethai as prefix ,p.fnamethai as fname,  p.lnamethai  as lname, t.pttypenamethai as pttypename "
            End If
            strSQL &= "  from   lib_ptuser u left join lib_ptmember p on  u.memberid     = p.memberid"
            strSQL &= "  left join lib_pttype t on t.pttypeid     = u.pttypeid"
            strSQL &= "  left join lib_ptgroup g on g.ptgid      = t.ptgid"
            strSQL &= "  left join lib_prefix pf  on p.prefixid     = pf.prefixid"
            strSQL &= "  left join lib_ptuserstatus s on u.userstatus = s.statusid "
            ' The WHERE tests on t and g drop any user without an active type and active group,
            ' even though those tables are left-joined.
            strSQL &= "  where t.pttypestatus = 1"
            strSQL &= "  and g.ptgstatus    = 1"
            strSQL &= " And u.pttypeid = :pttypeid "
            ' rbtstsNormal limits the list to status 1; otherwise statuses 1 and 2 are both
            ' included.
            If rbtstsNormal.Checked Then
                strSQL &= " and u.userstatus = 1"
            Else
                strSQL &= " and u.userstatus in (1,2)"
            End If

            If ssort = "name" Then
                strSQL &= " order by fname " & sasc & " ,lname " & sasc & ",expiredate " & sasc
            Else
                strSQL &= " order by expiredate " & sasc & " ,fname " & sasc & " , lname " & sasc
            End If
            Dim db As New DbExecute
            ' The selected type id is bound as an Oracle Varchar2 parameter of size 100 rather
            ' than pasted into the text.
            dtuserpttype = db.GetRows(strSQL, New SQLParam(":pttypeid", cboPTType.SelectedValue.ToString, OracleDbType.Varchar2, 100))
            If db.GetError <> "" Then
                ' Error code step 7 uses suffix "1" for a database error and "2" for an exception.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", FormID, 7, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Refresh simply reruns the view, which reloads from the database.
    ''' </summary>
    Private Sub tsbpttyperefresh_Click(sender As Object, e As EventArgs) Handles tsbpttyperefresh.Click
        btnpttypeview.PerformClick()
    End Sub
    ''' <summary>
    ''' Pages dtuserpttype in the same way as ShowUserWillExpiredPage but with the t-prefixed state
    ''' and no 30-day filter. Every row in the range is shown.
    ''' </summary>
    Private Sub ShowUserPTTYPE(ByVal page As Integer)
        tpageNo = page
        tpageRow = cboRowPerPaget.SelectedItem
        tpageCount = Math.Ceiling(trowCount / tpageRow)
        If dtuserpttype Is Nothing OrElse dtuserpttype.Rows.Count = 0 Then
            dgvuserpttype.Rows.Clear()
        Else
            dgvuserpttype.Rows.Clear()
            With dtuserpttype
                Dim ed As Integer
                Dim st As Integer = tpageRow * (tpageNo)
                If tpageRow * (tpageNo + 1) - 1 < trowCount Then
                    ed = tpageRow * (tpageNo + 1) - 1
                Else
                    ed = trowCount - 1
                End If
                Dim tmpuser As String()

                For i As Integer = st To ed
                    tmpuser = {"", "", ""}
                    Select Case dtuserpttype.Rows(i)("ptgid").ToString
                        Case "1"
                            tmpuser(0) = getagencies(dtuserpttype.Rows(i)("userid").ToString)
                            tmpuser(1) = getAgenciesRoot(tmpuser(0))
                            tmpuser(2) = getagenciesName(tmpuser(1))
                        Case "2"
                            tmpuser(0) = getfaculty(dtuserpttype.Rows(i)("userid").ToString)
                            tmpuser(2) = getFacultyName(tmpuser(0))
                        Case Else
                    End Select

                    ' An empty expiry shows as a blank cell, and the status name and status id are
                    ' added as the last two columns after ptgid.
                    dgvuserpttype.Rows.Add(
                        False,
                        (i + 1).ToString,
                        dtuserpttype.Rows(i)("userid"),
                        dtuserpttype.Rows(i)("barcode"),
                        dtuserpttype.Rows(i)("prefix").ToString & dtuserpttype.Rows(i)("fname").ToString & " " & dtuserpttype.Rows(i)("lname").ToString,
                        dtuserpttype.Rows(i)("pttypename"),
                        tmpuser(2),
                        If(dtuserpttype.Rows(i)("expiredate").ToString = "", "", CDate(DateTime.to_ShortDate(dtuserpttype.Rows(i)("expiredate").ToString)).ToString("dd MMM yyyy", CultureInfo.CurrentUICulture)),
                        dtuserpttype.Rows(i)("ptgid"),
                        dtuserpttype.Rows(i)("statusthainame"),
                        dtuserpttype.Rows(i)("userstatus")
                        )

                Next
            End With
        End If
        lbltAllpage.Text = "/" & tpageCount
        If tpageCount > 1 Then
            txttPage.Text = tpageNo + 1
            txttPage.Enabled = True
        Else
            txttPage.Text = tpageNo + 1
            txttPage.Enabled = False
        End If
        If tpageNo = 0 Then
            btntFirstPage.Enabled = False
            btntPrv.Enabled = False
        Else
            btntFirstPage.Enabled = True
            btntPrv.Enabled = True
        End If
        ' Same bound test as the expiring list: Next and Last stay on while tpageRow * (tpageNo +
        ' 1) is below trowCount.
        If tpageRow * (tpageNo + 1) < trowCount Then
            btntLastPage.Enabled = True
            btntNext.Enabled = True
        Else
            btntLastPage.Enabled = False
            btntNext.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A new page size goes back to the first page of the type list.
    ''' </summary>
    Private Sub cboRowPerPaget_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRowPerPaget.SelectedIndexChanged
        tpageNo = 0
        ShowUserPTTYPE(tpageNo)
    End Sub
    Private Sub btntFirstPage_Click(sender As Object, e As EventArgs) Handles btntFirstPage.Click
        tpageNo = 0
        ShowUserPTTYPE(tpageNo)
    End Sub
    Private Sub btntPrv_Click(sender As Object, e As EventArgs) Handles btntPrv.Click
        tpageNo -= 1
        ShowUserPTTYPE(tpageNo)
    End Sub
    Private Sub btntNext_Click(sender As Object, e As EventArgs) Handles btntNext.Click
        tpageNo += 1
        ShowUserPTTYPE(tpageNo)
    End Sub
    Private Sub btntLastPage_Click(sender As Object, e As EventArgs) Handles btntLastPage.Click
        ' tpageCount comes from the last ShowUserPTTYPE call.
        tpageNo = tpageCount - 1
        ShowUserPTTYPE(tpageNo)
    End Sub
    ''' <summary>
    ''' Dispatches on the sender's Name, so it can drive either the type list or the faculty list. A
    ''' value of 0 or less keeps inx at 0, and blank text does nothing.
    ''' </summary>
    Private Sub txtPaget_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttPage.KeyDown
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Dim inx As Integer
        If e.KeyCode = Keys.Enter Then
            If Trim(txt.Text) <> "" Then
                If CInt(txt.Text) > 0 Then
                    inx = CInt(txt.Text) - 1
                End If
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Select Case txt.Name
                Case txttPage.Name
                    ShowUserPTTYPE(inx)
                Case txtfacPage.Name
                    ShowUserFaculty(inx)
            End Select
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Each sort item unchecks its opposite, saves the choice for UserPTType to read, and reloads
    ''' the list. The reload does nothing until a type is selected.
    ''' </summary>
    Private Sub tsbSort_Click(sender As Object, e As EventArgs) Handles tsbSortbyname.Click, tsbsortbyexpiredate.Click, tsbSortAsc.Click, tsbSortDesc.Click
        Dim btn As ToolStripMenuItem = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem)
        Select Case btn.Name
            Case tsbSortbyname.Name
                If tsbsortbyexpiredate.Checked Then tsbsortbyexpiredate.Checked = False
                SaveSetting("belsavik3_0", "ptsetting", "PTSortRenewby", "name")
            Case tsbsortbyexpiredate.Name
                If tsbSortbyname.Checked Then tsbSortbyname.Checked = False
                SaveSetting("belsavik3_0", "ptsetting", "PTSortRenewby", "expiredate")

            Case tsbSortAsc.Name
                If tsbSortDesc.Checked Then tsbSortDesc.Checked = False
                SaveSetting("belsavik3_0", "ptsetting", "PTSortRenew", "asc")
            Case tsbSortDesc.Name
                If tsbSortAsc.Checked Then tsbSortAsc.Checked = False
                SaveSetting("belsavik3_0", "ptsetting", "PTSortRenew", "desc")
        End Select

        btnpttypeview.PerformClick()
    End Sub
    ''' <summary>
    ''' Sets the menu checks from the saved settings; a saved value other than the two known ones
    ''' leaves the checks unchanged.
    ''' </summary>
    Private Sub tsbsort_ButtonClick(sender As Object, e As EventArgs) Handles tsbsort.ButtonClick
        Dim ssort As String = GetSetting("belsavik3_0", "ptsetting", "PTSortRenewby", "name")
        Dim sasc As String = GetSetting("belsavik3_0", "ptsetting", "PTSortRenew", "asc")
        If ssort = "name" Then
            tsbSortbyname.Checked = True
            tsbsortbyexpiredate.Checked = False
        ElseIf ssort = "expiredate" Then
            tsbSortbyname.Checked = False
            tsbsortbyexpiredate.Checked = True
        End If
        If sasc = "asc" Then
            tsbSortAsc.Checked = True
            tsbSortDesc.Checked = False
        ElseIf sasc = "desc" Then
            tsbSortAsc.Checked = False
            tsbSortDesc.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Opening the drop-down refreshes the checks so they match what is saved.
    ''' </summary>
    Private Sub tsbsort_DropDownOpened(sender As Object, e As EventArgs) Handles tsbsort.DropDownOpened
        tsbsort_ButtonClick(sender, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Needs facID to be set. It loads the faculty list, caches frowCount and shows the first page,
    ''' in the same pattern as the type view.
    ''' </summary>
    Private Sub btnFacultyView_Click(sender As Object, e As EventArgs) Handles btnFacultyView.Click

        If facID = "" Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        UserFaculty()
        frowCount = dtuserfac.Rows.Count
        fpageNo = 0
        If frowCount = 0 Then
            lblresultfac.Text = "ไม่มีข้อมูล"
        Else
            lblresultfac.Text = ""
        End If
        ShowUserFaculty(fpageNo)
        Me.Cursor = Cursors.Default
    End Sub
End Class
