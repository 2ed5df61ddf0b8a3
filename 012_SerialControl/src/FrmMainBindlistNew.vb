' Manages serial issues being sent for binding, on two grids. The first tab lists prepared
' check-in rows for the configured location, one page at a time. From there the user checks rows
' and either sends them through FrmBindData or cancels the preparation, which resets and deletes
' database rows. The second tab lists rows already sent, filtered by vendor and binding-date
' range, and can reprint them or open the check-in form. Each grid keeps its own page number, page
' count and record total, while strSQL, Comm and the reader fields are shared and overwritten by
' every method.
Imports BelsaVik
Imports BelsaVik.librarayFunction
Imports BelsaVik.Constant
Imports BelsaVik.LibInterfaceFunction
Imports BelsaVik.Library
Imports BelsaVik.Database
Public NotInheritable Class FrmMainBindlistNew
  Inherits _inheritForm
  ''' <summary>
  ''' Used as the second part of the error code shown in warning boxes, so a failed vendor load
  ''' reads as 05.71.1.1.
  ''' </summary>
  Private Const formID As Integer = 71
  ''' <summary>
  ''' Shared by every method and overwritten before each use. Inside the row loops of loadData and
  ''' LoadSentBind it is reassigned only after GetRows has already run the page query.
  ''' </summary>
  Private strSQL As String
  Private Comm As Oracle.ManagedDataAccess.Client.OracleCommand
  ''' <summary>
  ''' Reader fields: dr serves setDate and CancelBindPrepare and is reached as Me.dr in
  ''' LoadSentBind, where a local DataRow hides it; dr4 serves loadData.
  ''' </summary>
  Private dr As Oracle.ManagedDataAccess.Client.OracleDataReader
  Private dr1 As Oracle.ManagedDataAccess.Client.OracleDataReader
  Private dr2 As Oracle.ManagedDataAccess.Client.OracleDataReader
  Private dr3 As Oracle.ManagedDataAccess.Client.OracleDataReader
  Private dr4 As Oracle.ManagedDataAccess.Client.OracleDataReader
  Private Title As String
  ''' <summary>
  ''' Hold the SubFields table that SearchSubfields writes into SRLGlobalVar.dsVerify; dtsub is used
  ''' by LoadSentBind and dtsub1 by loadData, and both are replaced for every grid row.
  ''' </summary>
  Private dtsub As New DataTable
  Private dtsub1 As New DataTable
  Private LocationID As String
  Private DA As Oracle.ManagedDataAccess.Client.OracleDataAdapter
  Private DS As New DataSet
  ''' <summary>
  ''' Three characters taken from offset 22 of the 008 holding subfield and passed to ChangeDisplay
  ''' when chronology values are formatted.
  ''' </summary>
  Private Lang As String
  Private tag853 As String

  Private _Chk As String
  ''' <summary>
  ''' Comma-terminated lists built by CheckSelect from the prepared grid; the three lists stay in
  ''' the same row order, so the n-th entries belong to one row.
  ''' </summary>
  Private ChkListID As String
  Private ChkListBid As String
  Private ChkListHold As String
  ''' <summary>
  ''' Same lists for the sent grid, built by CheckSelect2.
  ''' </summary>
  Private ChkListID2 As String
  Private ChkListBid2 As String
  Private ChkListHold2 As String
  Private StrList As String = ""
  Private StrListBid As String = ""


  Private Fc As New SRLFunction

  '****** Data Grid View *******'
  Private pageNo As Integer = 1
  ''' <summary>
  ''' Page count of the prepared list on tab one, written by loadData. The sent list on tab two
  ''' keeps its own page count in pageMax1.
  ''' </summary>
  Private pageMax As Integer = 1

  Private _EditingControl As DataGridViewTextBoxEditingControl
  Private selectDT As DataTable = New DataTable("Result")
  Private selectDR As DataRow

  Private myds As New DsBindListNew
  Private Line As Integer

  ''' <summary>
  ''' Paging state of the sent list. totalRecord and totalRecord1 keep the last counted totals so
  ''' the page-size handlers can recompute the page count without querying again.
  ''' </summary>
  Private pageNo1 As Integer = 1
  Private pageMax1 As Integer = 1
  Private totalRecord As Integer = 0
  Private totalRecord1 As Integer = 0

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()
    ' The page size must be selected before loadData, which reads tscPage.Text as the rows per
    ' page. The SelectedIndexChanged handler fired here reloads only when the grid already has
    ' rows.
    tscPage.SelectedIndex = 0
    loadData(pageNo)
    ' Add any initialization after the InitializeComponent() call.
    tscPage1.SelectedIndex = 0
    ' The date pickers and the vendor combo must be filled before LoadSentBind, which reads both
    ' to build its filter.
    setDate()
    LoadBVdname()
    LoadSentBind(pageNo1)


  End Sub
  ''' <summary>
  ''' Sets the date range to span every stored binding date. When the table is empty, MIN returns
  ''' NULL and both pickers fall back to the current time.
  ''' </summary>
  Private Sub setDate()
    strSQL = "select max(binderydate) as dmax, min(binderydate) as dmin "
    strSQL &= "from lib_srlbinding"
    Dim db As New DbExecute
    db.OpenConn()
    Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
    dr = Comm.ExecuteReader

    dr.Read()
    If Not IsDBNull(dr("dmin")) Then

      ' The stored value is passed through Fc.dFormat before CDate converts it to a date.
      dtpStdate.Value = CDate(Fc.dFormat(dr("dmin").ToString))
      dtpEddate.Value = CDate(Fc.dFormat(dr("dmax").ToString))

    Else
      dtpStdate.Value = Now()
      dtpEddate.Value = Now()
    End If

    db.CloseConn()

  End Sub

  ''' <summary>
  ''' Binds the vendor combo to all vendors ordered by name, with a leading row whose bvdid is "0".
  ''' LoadSentBind treats SelectedIndex 0 as that row and then skips the vendor filter.
  ''' </summary>
  Private Sub LoadBVdname()
    Dim db As New DbExecute
    strSQL = "select bvdid,bvdname from lib_srlbindingvendor "
    strSQL &= "order by bvdname"

    Dim dt As DataTable = db.GetRows(strSQL)
    If dt Is Nothing Then
      Dim err As String = db.GetError
      If err <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return
      End If
    End If
    Dim dr As DataRow
    dr = dt.NewRow()
    dr("bvdid") = "0"
    dr("bvdname") = getMessage("ทั้งหมด")
    ' Inserted at index 0 so that this entry is the combo's default selection.
    dt.Rows.InsertAt(dr, 0)
    cmbbvd.DisplayMember = "bvdname"
    cmbbvd.ValueMember = "bvdid"
    cmbbvd.DataSource = dt
  End Sub

  ''' <summary>
  ''' Fills the prepared grid with one page of check-in rows whose checkstatus is 46, whose
  ''' issuetype is 50 and whose receivedate is null. It builds a display string for each row, counts
  ''' all matching rows, and enables the paging and action buttons from that count.
  ''' </summary>
  Private Sub loadData(ByVal page As Integer)
    Dim RecordPerPage As Integer
    Dim total As Integer = 0

    Dim Title As String = ""
    Dim tag245 As String = ""


    DtgBindlist.Rows.Clear()

    pageNo = page
    ' An empty page-size box falls back to 20 rows per page.
    If tscPage.Text = "" Then
      RecordPerPage = 20
    Else
      RecordPerPage = CInt(tscPage.Text)
    End If

    ' The inner query is ordered first and rownum is assigned in a wrapping select, so rnum
    ' follows title order. For page 3 at 20 per page the filter keeps rnum 41 to 60.
    strSQL = "select * from (select rownum rnum, a.* from "
    strSQL &= "( "
    strSQL &= "select distinct a.bibid, a.title, b.* "
    strSQL &= "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c,lib_srlstatus d "
    strSQL &= "where b.holdingid = c.holdingid  and a.bibid =c.bibid  and b.checkstatus = 46 "
    strSQL &= "and c.locationid = '" & LibConfig.LocationID & "' "
    strSQL &= "and b.issuetype = 50 and b.receivedate is null and  substr(leader,6,1)<>'d'  order by a.title, b.checkinid "

    strSQL &= ") a "
    strSQL &= ") where rnum between " & ((pageNo - 1) * RecordPerPage) + 1 & " and " & (pageNo * RecordPerPage)

    Dim db As New DbExecute
    Dim dt As DataTable = db.GetRows(strSQL)
    If dt Is Nothing Then
      Dim err As String = db.GetError
      If err <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return
      End If
    End If
    Dim dr As DataRow
    For Each dr In dt.Rows

      Title = ""
      ' Fetches the tag line named by the row's tagline column; its subfield string holds
      ' ChrW(31)-delimited subfields that select which enumeration and chronology parts are shown.
      strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber "
      strSQL &= "and holdingid =:holdingid"

      db.OpenConn()
      Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
      Comm.BindByName = True
      Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("linenumber", dr("tagline").ToString))
      Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", dr("holdingid").ToString))
      dr4 = Comm.ExecuteReader
      dr4.Read()
      tag245 = dr4("subfield").ToString
      dr4.Close()


      SRLGlobalVar.dsVerify = New DataSet
      Fc.SearchSubfields("008", dr("holdingid").ToString, SRLFunction.MarcType.Holding)

      dtsub1 = SRLGlobalVar.dsVerify.Tables("SubFields")
      Dim row As DataRow = dtsub1.Rows(0)
      ' Reads row 0 of the SubFields table, so SearchSubfields is expected to return at least one
      ' 008 row that is 25 or more characters long.
      Lang = row("subfield").ToString.Substring(22, 3)
      row = Nothing

      'Mask Field
      If tag245.IndexOf(ChrW(31) & "a") <> -1 Then Title &= Fc.SplitSubF(tag245, "a", 2) & " " & dr("enumlev1").ToString & ", "
      If tag245.IndexOf(ChrW(31) & "b") <> -1 Then Title &= Fc.SplitSubF(tag245, "b", 2) & " " & dr("enumlev2").ToString & " "
      If tag245.IndexOf(ChrW(31) & "c") <> -1 Then Title &= Fc.SplitSubF(tag245, "c", 2) & " " & dr("enumlev3").ToString & " "
      If tag245.IndexOf(ChrW(31) & "d") <> -1 Then Title &= Fc.SplitSubF(tag245, "d", 2) & " " & dr("enumlev4").ToString & " "
      If tag245.IndexOf(ChrW(31) & "e") <> -1 Then Title &= Fc.SplitSubF(tag245, "e", 2) & " " & dr("enumlev5").ToString & " "
      If tag245.IndexOf(ChrW(31) & "f") <> -1 Then Title &= Fc.SplitSubF(tag245, "f", 2) & " " & dr("enumlev6").ToString & " "
      Title &= "("
      If tag245.IndexOf(ChrW(31) & "l") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev4").ToString, Fc.SplitSubF(tag245, "l", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "k") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev3").ToString, Fc.SplitSubF(tag245, "k", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "j") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev2").ToString, Fc.SplitSubF(tag245, "j", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "i") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev1").ToString, Fc.SplitSubF(tag245, "i", 2), Lang) & ")"
      Title = Fc.subSymbol(Title)
      ' The main query keeps only issuetype 50, so this branch for 53 does not add a suffix to any
      ' row it returns.
      If dr("issuetype").ToString = "53" Then
        Title &= " (Supplement)"
      End If

      ' Column order must match the grid's design: check flag, row number (filled by RowPrePaint),
      ' title, built display string, a note cell, checkinid, bindid and holdingid.
      DtgBindlist.Rows.Add(CStr(False), "", dr("title").ToString, Title, "-", dr("checkinid").ToString, dr("bindid").ToString, dr("holdingid").ToString)

    Next

    strSQL = "select count(checkinid) "
    strSQL &= "from lib_bibinfo a,lib_srlcheckin b,lib_srlmarcholding c "
    strSQL &= "where b.holdingid = c.holdingid  and a.bibid =c.bibid and b.checkstatus = 46 and c.locationid = '" & LibConfig.LocationID & "' "
    strSQL &= "and b.issuetype = 50  and b.receivedate is null and substr(leader,6,1)<>'d'"

    ' The total drives the page count and decides whether the send and cancel buttons are usable.
    total = db.ExecuteScalar(strSQL)
    totalRecord = total

    If total <> 0 Then
      BntCancle.Enabled = True
      BntSent.Enabled = True
    Else
      BntCancle.Enabled = False
      BntSent.Enabled = False
    End If

    ' Ceiling rounds a partial page up, so 45 rows at 20 per page gives 3 pages. A total of 0
    ' gives 0, which is forced to 1 so the label reads "/ 1".
    pageMax = CInt(Math.Ceiling(total / RecordPerPage))
    If pageMax = 0 Then pageMax = 1

    tslTotalPage.Text = "/ " & pageMax.ToString("#,##0")
    tstCurrentPage.Text = pageNo.ToString("#,##0")
    tstCurrentPage.Width = tslTotalPage.Width

    ' These flags keep the navigation buttons from moving pageNo outside 1 to pageMax.
    tsbFirst.Enabled = (pageNo > 1)
    tsbPrev.Enabled = (pageNo > 1)
    tsbNext.Enabled = (pageNo < pageMax)
    tsbLast.Enabled = (pageNo < pageMax)

  End Sub

  ''' <summary>
  ''' EndEdit commits a checkbox the user has just clicked; without it that row's new value would
  ''' not be seen yet. With checkinids 12 and 15 checked, ChkListID becomes "12,15,".
  ''' </summary>
  Private Sub CheckSelect()
    Dim row As Integer = 0
    ChkListID = ""
    ChkListBid = ""
    ChkListHold = ""
    DtgBindlist.EndEdit()
    For Each vRow As DataGridViewRow In DtgBindlist.Rows
      If CType(vRow.Cells("ColBindChk").Value, Boolean) Then
        ChkListID &= CType(vRow.Cells("ColCheckinid").Value, String) & ","
        ChkListBid &= CType(vRow.Cells("ColBidID").Value, String) & ","
        ChkListHold &= CType(vRow.Cells("ColHoldID").Value, String) & ","
      End If
    Next
  End Sub
  ''' <summary>
  ''' Passes the holding, check-in and bib lists (after subSymbol) and the Title field to
  ''' FrmBindData, and reloads the current page only when that dialog returns OK.
  ''' </summary>
  Private Sub addbind()
    CheckSelect()
    If Fc.subSymbol(ChkListID).Length <> 0 Then
      Dim f As New FrmBindData(Fc.subSymbol(ChkListHold), Fc.subSymbol(ChkListID), Title, Fc.subSymbol(ChkListBid))
      If f.ShowDialog = Windows.Forms.DialogResult.OK Then
        loadData(pageNo)
      End If
    Else
      MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการส่งเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))

    End If
  End Sub


  ''' <summary>
  ''' For each checked check-in row, undoes the binding preparation. It skips rows whose issuetype
  ''' is not 50 or whose checkstatus is not 46. Otherwise it sets rows of the same holding and
  ''' bindid that have status 48 back to 29 with no bindid, deletes the prepared row, and deletes
  ''' the binding record with that bindid.
  ''' </summary>
  Private Sub CancelBindPrepare()
    Dim confirm As Boolean = False
    Dim db As New DbExecute
    Dim bindID As String = ""
    Dim holdID As String = ""


    CheckSelect()
    Dim result() As String = Fc.subSymbol(ChkListID).Split(","c)
    ' The first element is checked for emptiness to detect that no row was selected, in which case
    ' nothing is asked or changed.
    If result(0) <> "" Then
      Dim ret As DialogResult
      ret = MessageBox.Show("ท่านต้องการยกเลิกการเตรียมเย็บเล่มรายการนี้ใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
      If ret = Windows.Forms.DialogResult.Yes Then

        For index As Integer = 0 To result.Length - 1
          strSQL = "select holdingid,issuetype, checkstatus, bindid from lib_srlcheckin where checkinid=:checkinid"
          db.OpenConn()
          Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
          Comm.BindByName = True
          Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", result(index)))
          dr = Comm.ExecuteReader
          dr.Read()
          ' bindid and holdingid must be read before the row is deleted, because the update and
          ' the binding delete below are keyed on them.
          If dr("issuetype").ToString = "50" And dr("checkstatus").ToString = "46" Then
            bindID = dr("bindid").ToString
            holdID = dr("holdingid").ToString
          Else
            db.CloseConn()
            Continue For
          End If
          db.CloseConn()
          'กลับสถานะเอกสารให้พร้อมส่งเย็บเล่ม
          strSQL = "update lib_srlcheckin set checkstatus=29, bindid='' "
          strSQL &= "where holdingid=:holdingid and bindid=:bindid and checkstatus=48 "

          db.OpenConn()
          Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
          Comm.BindByName = True
          Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", holdID))
          Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bindid", bindID))
          Comm.ExecuteNonQuery()
          db.CloseConn()

          'ลบรายการเตรียมเย็บเล่ม
          strSQL = "delete lib_srlcheckin where checkinid=:checkinid"
          db.OpenConn()
          Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
          Comm.BindByName = True
          Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("checkinid", result(index)))
          Comm.ExecuteNonQuery()
          db.CloseConn()

          'ลบใบส่งเย็บเล่ม
          strSQL = "delete lib_srlbinding where bindid=:bindid"
          db.OpenConn()
          Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
          Comm.BindByName = True
          Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("bindid", bindID))
          Comm.ExecuteNonQuery()
          db.CloseConn()
          ' Set only when at least one row passed the status check, so the grid is reloaded only
          ' after a real change; the completion message below is shown either way.
          confirm = True
        Next
        MessageBox.Show(getMessage("ยกเลิกการเตรียมเย็บเล่มเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information))
        If confirm Then
          loadData(pageNo)
        End If
      End If
    End If

  End Sub
  ''' <summary>
  ''' Numbers rows across pages: on page 2 at 20 per page, row index 0 shows 21. The cell is written
  ''' only when its text differs, so rows that are already correct are not reassigned on every
  ''' paint.
  ''' </summary>
  Private Sub DtgBindlist_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DtgBindlist.RowPrePaint
    Dim starter As Integer = 0
    starter = (pageNo - 1) * CInt(tscPage.Text)
    If Not Equals(Me.DtgBindlist.Rows.Item(e.RowIndex).Cells("ColNoList").Value, (starter + e.RowIndex + 1).ToString("#,##0")) Then Me.DtgBindlist.Rows.Item(e.RowIndex).Cells("ColNoList").Value = (starter + e.RowIndex + 1).ToString("#,##0")
  End Sub

  Private Sub ChbList_CheckedChanged(sender As Object, e As EventArgs) Handles ChbList.CheckedChanged
    For Each Dtg As DataGridViewRow In DtgBindlist.Rows
      Dtg.Cells("ColBindChk").Value = ChbList.Checked
    Next

  End Sub

  ''' <summary>
  ''' Handles both the click and the checked-state change, so the select-all box sets every row's
  ''' check cell to match it.
  ''' </summary>
  Private Sub ChbList_Click(sender As Object, e As EventArgs) Handles ChbList.Click
    For Each Dtg As DataGridViewRow In DtgBindlist.Rows
      If ChbList.Checked = True Then
        Dtg.Cells("ColBindChk").Value = True
      Else
        Dtg.Cells("ColBindChk").Value = False
      End If
    Next

  End Sub

  Private Sub DtgBindlist_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DtgBindlist.CellClick
    Select Case e.ColumnIndex
      ' Column 4 is the note cell. Clicking it checks the row and opens FrmAddNote for that
      ' checkinid, and the page reloads when the note dialog returns OK.
      Case 4
        If DtgBindlist.CurrentRow Is Nothing Then Exit Select
        DtgBindlist.CurrentRow.Cells("ColBindChk").Value = True
        Dim addnote As New FrmAddNote(CType(DtgBindlist.CurrentRow.Cells("ColCheckinid").Value, String))
        If addnote.ShowDialog() = Windows.Forms.DialogResult.OK Then
          DtgBindlist.Rows.Clear()
          loadData(pageNo)
        Else
        End If
      Case Else
    End Select
  End Sub

  Private Sub BntSent_Click(sender As Object, e As EventArgs) Handles BntSent.Click
    addbind()
  End Sub

  Private Sub BntCancle_Click(sender As Object, e As EventArgs) Handles BntCancle.Click
    CancelBindPrepare()
  End Sub

  ''' <summary>
  ''' Recomputes the page count from the last counted total and clamps the page before reloading.
  ''' With 45 rows on page 3, switching to 50 per page gives 1 page, so page 1 is loaded.
  ''' </summary>
  Private Sub tscPage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage.SelectedIndexChanged
    If DtgBindlist.Rows.Count > 0 Then

      pageMax = CInt(Math.Ceiling(totalRecord / CInt(tscPage.Text)))
      If pageMax = 0 Then pageMax = 1
      If pageMax < pageNo Then
        pageNo = pageMax
      End If

      loadData(pageNo)

    End If
  End Sub

  ''' <summary>
  ''' Plain increments are enough here because loadData disables Prev and First on page 1 and Next
  ''' and Last on the last page.
  ''' </summary>
  Private Sub Navigate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
  tsbFirst.Click, tsbPrev.Click, tsbNext.Click, tsbLast.Click
    Me.Cursor = Cursors.WaitCursor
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

    loadData(pageNo)
    Me.Cursor = Cursors.Default
  End Sub


  ''' <summary>
  ''' Fills the sent grid with one page of check-in rows whose checkstatus is 47 and whose issuetype
  ''' is 50, joined to their binding and vendor. The rows are limited to the picked binding-date
  ''' range and, unless the first combo entry is selected, to one vendor. Display strings are built
  ''' the same way as in loadData.
  ''' </summary>
  Public Sub LoadSentBind(page As Integer)
    Dim RecordPerPage As Integer
    Dim total As Integer = 0

    ' yyyyMMdd is fixed-width, so the string comparisons against binderydate below follow date
    ' order.
    Dim startDate As String = Format(dtpStdate.Value, "yyyyMMdd")
    Dim EndDate As String = Format(dtpEddate.Value, "yyyyMMdd")

    Dim Title As String = ""
    Dim tag245 As String = ""

    DtgSentLst.Rows.Clear()

    pageNo1 = page
    If tscPage1.Text = "" Then
      RecordPerPage = 20
    Else
      RecordPerPage = CInt(tscPage1.Text)
    End If

    strSQL = "select * from (select rownum rnum, a.* from "

    strSQL &= "( "
    strSQL &= "select a.title,c.checkinid,c.enumlev1,c.enumlev2,c.enumlev3,c.enumlev4,c.enumlev5,c.enumlev6, "
    strSQL &= "c.chrolev1,c.chrolev2,c.chrolev3,c.chrolev4,c.tagline,b.holdingid,f.bvdname, b.bibid "
    strSQL &= "from lib_bibinfo a,lib_srlmarcholding b ,lib_srlbinding e,lib_srlcheckin c,lib_srlbindingvendor f "
    strSQL &= "where a.bibid=b.bibid "
    If Not cmbbvd.SelectedIndex = 0 Then
      strSQL &= "and f.bvdid = '" & cmbbvd.SelectedValue.ToString & "' "
    End If
    strSQL &= "and e.bvdid = f.bvdid And e.bvdid = f.bvdid and  b.locationid='" & LibConfig.LocationID & "' "
    strSQL &= "and (binderydate >='" & startDate & "' and binderydate<='" & EndDate & "') "
    strSQL &= "and b.holdingid=c.holdingid and e.bindid = c.bindid and SUBSTR(b.leader,6,1)<>'d' "
    strSQL &= "and c.checkstatus= 47 and c.issuetype = 50 order by lower(title) "

    strSQL &= ") a "

    strSQL &= ") where rnum between " & ((pageNo1 - 1) * RecordPerPage) + 1 & " and " & (pageNo1 * RecordPerPage)

    Dim db As New DbExecute
    Dim dt As DataTable = db.GetRows(strSQL)
    If dt Is Nothing Then
      Dim err As String = db.GetError
      If err <> "" Then
        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return
      End If
    End If
    Dim dr As DataRow
    For Each dr In dt.Rows

      Title = ""
      strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
      strSQL &= " and holdingid =:holdingid"
      db.OpenConn()
      Comm = New Oracle.ManagedDataAccess.Client.OracleCommand(strSQL, db.Conn)
      Comm.BindByName = True
      Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("linenumber", dr("tagline").ToString))
      Comm.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("holdingid", dr("holdingid").ToString))
      ' Me is required because the local dr declared above is a DataRow that hides the reader
      ' field.
      Me.dr = Comm.ExecuteReader
      Me.dr.Read()
      tag245 = Me.dr("subfield").ToString
      Me.dr.Close()

      SRLGlobalVar.dsVerify = New DataSet
      Fc.SearchSubfields("008", dr("holdingid").ToString, SRLFunction.MarcType.Holding)

      dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
      Dim row As DataRow = dtsub.Rows(0)
      Lang = row("subfield").ToString.Substring(22, 3)
      row = Nothing

      'Mask Field
      If tag245.IndexOf(ChrW(31) & "a") <> -1 Then Title &= Fc.SplitSubF(tag245, "a", 2) & " " & dr("enumlev1").ToString & ", "
      If tag245.IndexOf(ChrW(31) & "b") <> -1 Then Title &= Fc.SplitSubF(tag245, "b", 2) & " " & dr("enumlev2").ToString & " "
      If tag245.IndexOf(ChrW(31) & "c") <> -1 Then Title &= Fc.SplitSubF(tag245, "c", 2) & " " & dr("enumlev3").ToString & " "
      If tag245.IndexOf(ChrW(31) & "d") <> -1 Then Title &= Fc.SplitSubF(tag245, "d", 2) & " " & dr("enumlev4").ToString & " "
      If tag245.IndexOf(ChrW(31) & "e") <> -1 Then Title &= Fc.SplitSubF(tag245, "e", 2) & " " & dr("enumlev5").ToString & " "
      If tag245.IndexOf(ChrW(31) & "f") <> -1 Then Title &= Fc.SplitSubF(tag245, "f", 2) & " " & dr("enumlev6").ToString & " "
      Title &= "("
      If tag245.IndexOf(ChrW(31) & "l") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev4").ToString, Fc.SplitSubF(tag245, "l", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "k") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev3").ToString, Fc.SplitSubF(tag245, "k", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "j") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev2").ToString, Fc.SplitSubF(tag245, "j", 2), Lang) & " "
      If tag245.IndexOf(ChrW(31) & "i") <> -1 Then Title &= Fc.ChangeDisplay(dr("chrolev1").ToString, Fc.SplitSubF(tag245, "i", 2), Lang) & ")"
      Title = Fc.subSymbol(Title)


      ' The Holding16 image fills the column that DtgSentLst_CellClick treats as column 5, which
      ' opens the check-in form.
      DtgSentLst.Rows.Add(CStr(False), "", dr("bvdname").ToString, dr("title").ToString, Title, My.Resources.Holding16, dr("checkinid").ToString, dr("bibid").ToString, dr("holdingid").ToString)
      ' The print button is enabled once any row is shown; this method does not disable it.
      BntPrint.Enabled = True
    Next

    strSQL = "select count(checkinid) "
    strSQL &= "from lib_bibinfo a,lib_srlmarcholding b ,lib_srlbinding e,lib_srlcheckin c,lib_srlbindingvendor f "
    strSQL &= "where a.bibid=b.bibid and b.holdingid=c.holdingid  and e.bvdid = f.bvdid and substr(b.leader,6,1)<>'d' and b.locationid = '" & LibConfig.LocationID & "' "
    If Not cmbbvd.SelectedIndex = 0 Then
      strSQL &= "and f.bvdid = '" & cmbbvd.SelectedValue.ToString & "' "
    End If
    strSQL &= "and c.bindid is not null and c.bindid = e.bindid "
    strSQL &= "and (binderydate >='" & startDate & "' and binderydate<='" & EndDate & "') "
    strSQL &= "and c.checkstatus= 47 and c.issuetype = 50"

    total = db.ExecuteScalar(strSQL)
    totalRecord1 = total

    ' Same rounding as in loadData: a partial page counts as a page, and an empty result still
    ' reports one page.
    pageMax1 = CInt(Math.Ceiling(total / RecordPerPage))
    If pageMax1 = 0 Then pageMax1 = 1

    tslTotalPage2.Text = "/ " & pageMax1.ToString("#,##0")
    tstCurrentPage2.Text = pageNo1.ToString("#,##0")
    tstCurrentPage2.Width = tslTotalPage2.Width

    tsbFirst2.Enabled = (pageNo1 > 1)
    tsbPrev2.Enabled = (pageNo1 > 1)
    tsbNext2.Enabled = (pageNo1 < pageMax1)
    tsbLast2.Enabled = (pageNo1 < pageMax1)


  End Sub
  ''' <summary>
  ''' Builds the sent grid's comma-terminated checkinid, bibid and holdingid lists from its checked
  ''' rows, committing any pending checkbox edit first.
  ''' </summary>
  Private Sub CheckSelect2()
    Dim row As Integer = 0
    ChkListID2 = ""
    ChkListBid2 = ""
    ChkListHold2 = ""
    DtgSentLst.EndEdit()
    For Each vRow As DataGridViewRow In DtgSentLst.Rows
      If CType(vRow.Cells("ColChb").Value, Boolean) Then
        ChkListID2 &= CType(vRow.Cells("ColCKid").Value, String) & ","
        ChkListBid2 &= CType(vRow.Cells("ColStBibid").Value, String) & ","
        ChkListHold2 &= CType(vRow.Cells("ColHoldSt").Value, String) & ","
      End If
    Next
  End Sub
  ''' <summary>
  ''' Sends the selected checkinids to FrmBindPrint with an empty first argument; nothing is
  ''' reloaded afterwards.
  ''' </summary>
  Private Sub Reprint()
    CheckSelect2()
    If Fc.subSymbol(ChkListID2).Length <> 0 Then
      Dim f As New FrmBindPrint("", Fc.subSymbol(ChkListID2))
      f.ShowDialog()

    Else
      MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการพิมพ์ใบปะหน้า", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))

    End If
  End Sub

  ''' <summary>
  ''' Row numbering for the sent grid, offset by its own page number and page size.
  ''' </summary>
  Private Sub DtgSentLst_RowPrePaint(ByVal sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DtgSentLst.RowPrePaint
    Dim starter As Integer = 0
    starter = (pageNo1 - 1) * CInt(tscPage1.Text)
    If Not Equals(Me.DtgSentLst.Rows.Item(e.RowIndex).Cells("ColNoSt").Value, (starter + e.RowIndex + 1).ToString("#,##0")) Then Me.DtgSentLst.Rows.Item(e.RowIndex).Cells("ColNoSt").Value = (starter + e.RowIndex + 1).ToString("#,##0")
  End Sub

  Private Sub ChkCkList_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCkList.CheckedChanged
    For Each Dtg As DataGridViewRow In DtgSentLst.Rows
      Dtg.Cells("ColChb").Value = ChkCkList.Checked
    Next
  End Sub

  Private Sub ChkCkList_Click(sender As Object, e As EventArgs) Handles ChkCkList.Click
    For Each Dtg As DataGridViewRow In DtgSentLst.Rows
      If ChkCkList.Checked = True Then
        Dtg.Cells("ColChb").Value = True
      Else
        Dtg.Cells("ColChb").Value = False
      End If
    Next
  End Sub

  Private Sub BntPrint_Click(sender As Object, e As EventArgs) Handles BntPrint.Click
    Reprint()
  End Sub

  ''' <summary>
  ''' Column 5 opens FrmMainCheckin as a maximized MDI child in check-in mode for the row's bib and
  ''' holding. Clicks in any column, including column 5, also check the row.
  ''' </summary>
  Private Sub DtgSentLst_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DtgSentLst.CellClick
    Select Case e.ColumnIndex
      Case 5
        If DtgSentLst.CurrentRow Is Nothing Then Exit Select
        DtgSentLst.CurrentRow.Cells("ColChb").Value = True
        Dim f As New FrmMainCheckin
        f.getForm(DtgSentLst.CurrentRow.Cells("ColStBibid").Value.ToString, DtgSentLst.CurrentRow.Cells("ColHoldSt").Value.ToString, SerialMode.Checkin)
        f.MdiParent = PublicVar.MainForm
        f.WindowState = FormWindowState.Maximized
        f.Show()

      Case Else
        If DtgSentLst.CurrentRow IsNot Nothing Then DtgSentLst.CurrentRow.Cells("ColChb").Value = True

    End Select
  End Sub

  ''' <summary>
  ''' When the new filter leaves fewer pages than the current page, a second load fetches the last
  ''' page. For example, on page 4 with 30 matching rows at 20 per page, page 2 is loaded.
  ''' </summary>
  Private Sub cmbbvd_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbbvd.SelectionChangeCommitted
    LoadSentBind(pageNo1)
    If pageNo1 > pageMax1 Then LoadSentBind(pageMax1)
  End Sub

  Private Sub bntfind_Click(sender As Object, e As EventArgs) Handles bntfind.Click
    LoadSentBind(pageNo1)
    If pageNo1 > pageMax1 Then LoadSentBind(pageMax1)
  End Sub

  ''' <summary>
  ''' Same clamp as the first tab's page-size handler, using totalRecord1 and pageMax1.
  ''' </summary>
  Private Sub tscPage1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscPage1.SelectedIndexChanged
    If DtgSentLst.Rows.Count > 0 Then

      pageMax1 = CInt(Math.Ceiling(totalRecord1 / CInt(tscPage1.Text)))
      If pageMax1 = 0 Then pageMax1 = 1
      If pageMax1 < pageNo1 Then
        pageNo1 = pageMax1
      End If

      LoadSentBind(pageNo1)

    End If
  End Sub


  Private Sub Navigate1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
  tsbFirst2.Click, tsbPrev2.Click, tsbNext2.Click, tsbLast2.Click
    Me.Cursor = Cursors.WaitCursor
    Select Case True
      Case sender Is tsbFirst2
        pageNo1 = 1
      Case sender Is tsbPrev2
        pageNo1 -= 1
      Case sender Is tsbNext2
        pageNo1 += 1
      Case sender Is tsbLast2
        pageNo1 = pageMax1
    End Select

    LoadSentBind(pageNo1)
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Returning to the first tab reloads its current page so the prepared list reflects changes made
  ''' elsewhere; the sent tab is refreshed only by its own controls.
  ''' </summary>
  Private Sub TabBind_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabBind.SelectedIndexChanged
    If TabBind.SelectedIndex = 0 Then

      loadData(pageNo)
    End If
  End Sub
End Class
