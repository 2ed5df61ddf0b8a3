' Builds the serial check-in view for one holding and offers a one-step check-in by ISSN. In
' MCheckin, DistinctVolume collects and orders the distinct first-level volume values of the EnCh
' table into SortVol. getSearchResult then turns each of them into a tab carrying a grid page, so
' DistinctVolume has to run first. CreateTable defines the AllCheck table, and SelectCheck gathers
' the selections of every page into shared strings and that table, which AddItem then reads.
' QuickCheckin finds the first waiting issue for an ISSN prefix at the current location, asks for
' confirmation and, on Yes, writes the check-in and its follow-up updates to Oracle.
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports System.Resources
Imports BelsaVik

Partial Public Class MCheckin
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds every tab from SortVol. A tab is only attached when the counts below show it has
    ''' something to list, but a page object is still built for every volume.
    ''' </summary>
    Private Sub getSearchResult()
        ' The old index is taken before the tabs are cleared so that the selection can be restored
        ' at the end of the rebuild.
        Dim selIdx As Integer = tbpCheckin.SelectedIndex
        Dim cond As String
        Dim db As New BelsaVik.Database.DbExecute
        ' No page is selected while the pages are removed: Mono moves the focus out of a removed
        ' page's grid to the tab control, which then looked its selected page up among the pages
        ' already gone (ArgumentOutOfRangeException; the tabs were left blank).
        tbpCheckin.SelectedIndex = -1
        tbpCheckin.TabPages.Clear()
        CmbGotoPage.Items.Clear()
        Try
            If SrlDS.Tables("EnCh").Rows.Count <> 0 Then
                ' The pattern lines of tags 853 to 855 for this holding are loaded into TagPt, and
                ' that table is handed to every CheckinPage that follows.
                strSQL = "select subfield, linenumber from lib_srltaglist where holdingid=:hold and tagid in ('853', '854', '855')"
                db.OpenConn(Nothing)
                DA = New OracleDataAdapter(strSQL, db.Conn)
                DA.SelectCommand.Parameters.Add("hold", OracleDbType.Varchar2).Value = Hold
                DA.Fill(SrlDS, "TagPt")
                db.CloseConn(Nothing)
                ' The page arrays keep one slot per SortVol entry even when a tab is left out.
                ' ObjCheckPage indexes, and therefore the indices SelectCheck records, follow
                ' SortVol order rather than tab order.
                Array.Resize(ChkPage, SortVol.Length)
                Array.Resize(ChkPage2, SortVol.Length)
                For i As Integer = 0 To SortVol.Length - 1
                    ' The filter passed to LoadData compares the enumeration or the chronology
                    ' level-1 column with the volume value quoted as a literal. For a value "5" it
                    ' becomes enumlev1='5' .
                    cond = IIf(chkType = SRLFunction.CnType.EnumOrBoth, "enumlev1='" & SortVol(i) & "' ", "chrolev1='" & SortVol(i) & "' ").ToString
                    Dim levCol As String = IIf(chkType = SRLFunction.CnType.EnumOrBoth, "enumlev1", "chrolev1").ToString
                    Dim tp As New TabPage
                    tp.Name = "TabPage" & CStr(i)
                    ' The caption joins the level label of the chosen type with the volume value.
                    ' LabelLev1(0) is used for enumeration and LabelLev1(1) for chronology.
                    tp.Text = IIf(chkType = SRLFunction.CnType.EnumOrBoth, LabelLev1(0), LabelLev1(1)).ToString & " " & SortVol(i)
                    Select Case Disp
                        Case SRLFunction.DisplayMode.Grid
                            ChkPage(i) = New CheckinPage(Hold, SrlDS.Tables("TagPt"))
                            With ChkPage(i)
                                .Parent = tp
                                .Dock = DockStyle.Fill
                                .SetTitle = Title
                                .LoadData(cond)
                            End With
                    End Select
                    ' The first count finds check-ins of this volume that have no bindid. The
                    ' branch after it decides whether the tab is shown.
                    strSQL = "select count(checkinid) from lib_srlcheckin where holdingid =:hold and " & levCol & "=:lev "
                    strSQL &= "and bindid is null"
                    db.OpenConn(Nothing)
                    Comm = New OracleCommand(strSQL, db.Conn)
                    Comm.Parameters.Add("hold", OracleDbType.Varchar2).Value = Hold
                    Comm.Parameters.Add("lev", OracleDbType.Varchar2).Value = SortVol(i)
                    ' With no unbound check-ins, the tab still appears if issuetype '50' rows with
                    ' status 46, 47 or 29 exist, or if the filter text contains a hyphen. For
                    ' example, a volume "1-2" with neither kind of row is still shown because of
                    ' its hyphen.
                    If CDbl(Comm.ExecuteScalar.ToString) = 0 Then
                        strSQL = "select count(checkinid) from lib_srlcheckin where holdingid =:hold and " & levCol & "=:lev "
                        strSQL &= "and issuetype = '50' and checkstatus in('46','47','29')"
                        db.OpenConn(Nothing)
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add("hold", OracleDbType.Varchar2).Value = Hold
                        Comm.Parameters.Add("lev", OracleDbType.Varchar2).Value = SortVol(i)
                        If CDbl(Comm.ExecuteScalar.ToString) <> 0 Then
                            tbpCheckin.TabPages.Add(tp)
                        ElseIf CDbl(Comm.ExecuteScalar.ToString) = 0 And cond.IndexOf("-") <> -1 Then
                            tbpCheckin.TabPages.Add(tp)
                        End If
                        db.CloseConn(Nothing)
                    ElseIf CDbl(Comm.ExecuteScalar.ToString) <> 0 Then
                        strSQL = "select count(checkinid) from lib_srlcheckin where holdingid =:hold and " & levCol & "=:lev "
                        db.OpenConn(Nothing)
                        Comm = New OracleCommand(strSQL, db.Conn)
                        Comm.Parameters.Add("hold", OracleDbType.Varchar2).Value = Hold
                        Comm.Parameters.Add("lev", OracleDbType.Varchar2).Value = SortVol(i)
                        If CDbl(Comm.ExecuteScalar.ToString) <> 0 Then
                            tbpCheckin.TabPages.Add(tp)
                        End If
                        db.CloseConn(Nothing)
                    ElseIf CDbl(Comm.ExecuteScalar.ToString) <> 0 And cond.IndexOf("-") <> -1 Then
                        tbpCheckin.TabPages.Add(tp)
                    End If
                    db.CloseConn(Nothing)
                Next
                ' ObjCheckPage is the array that SelectCheck walks, so it must point at the array
                ' matching the display mode.
                Select Case Disp
                    Case SRLFunction.DisplayMode.Grid
                        ObjCheckPage = ChkPage
                    Case Else
                        ObjCheckPage = ChkPage2
                End Select
                ' The jump list is filled from the tabs actually added, so its entries line up
                ' with the tab order rather than with SortVol.
                For Each page As TabPage In tbpCheckin.TabPages
                    CmbGotoPage.Items.Add(page.Text)
                Next
                ' A previous index of 0, which is also the case on first load, selects the last
                ' tab, the highest volume after sorting. Any other index, such as 2, is reselected
                ' as it was.
                tbpCheckin.SelectedIndex = CInt(IIf(selIdx = 0, tbpCheckin.TabPages.Count - 1, selIdx))
                CmbGotoPage.SelectedItem = tbpCheckin.SelectedTab.Text
            End If
        Catch ex As Exception
            ' When the database layer recorded an error, the message is prefixed with a code made
            ' from "05", formID, 5 and "1". Otherwise the exception text is shown.
            errors = db.GetError
            If errors <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbCrLf & errors, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills SortVol with the distinct level-1 values of EnCh, taken from en1 or ch1 by check-in
    ''' type, and ordered by the number Fc.RomanToDigit gives for the part before the first '/', ','
    ''' or '-'.
    ''' </summary>
    Private Sub DistinctVolume()
        Dim volList As String = ""
        Dim found As Boolean = False
        Dim maxVol As Integer = -1
        Dim minVol As Integer = -1
        Dim vol As String
        Dim sorted As String = ""
        Dim existing() As String
        Dim parts() As String
        For Each row As DataRow In SrlDS.Tables("EnCh").Rows
            ' Duplicates are found by comparing the row value with the entries already collected
            ' in volList. The found flag is reset after each duplicate so that the next row starts
            ' clear.
            existing = Fc.subSymbol(volList).Split(","c)
            For v As Integer = 0 To existing.Length - 1
                If chkType = SRLFunction.CnType.EnumOrBoth Then
                    If row("en1").ToString = existing(v) Then
                        found = True
                        Exit For
                    End If
                Else
                    If row("ch1").ToString = existing(v) Then
                        found = True
                        Exit For
                    End If
                End If
            Next
            If Not found Then
                vol = IIf(chkType = SRLFunction.CnType.EnumOrBoth, row("en1").ToString, row("ch1").ToString).ToString
                ' For a value "12/13" or "12-13" the first part is "12". Only that part feeds the
                ' range bounds and the ordering key.
                parts = vol.Split("/"c, ","c, "-"c)
                ' minVol and maxVol start at -1, so the first new value sets both bounds before
                ' the comparisons widen them.
                If maxVol = -1 Then maxVol = Fc.RomanToDigit(parts(0))
                If minVol = -1 Then minVol = Fc.RomanToDigit(parts(0))
                If maxVol < Fc.RomanToDigit(parts(0)) Then maxVol = Fc.RomanToDigit(parts(0))
                If minVol > Fc.RomanToDigit(parts(0)) Then minVol = Fc.RomanToDigit(parts(0))
                volList = volList & vol & ","
            Else
                found = False
            End If
        Next
        SortVol = Fc.subSymbol(volList).Split(","c)
        ' Each key from minVol to maxVol is tried against every collected value, and matches are
        ' appended in their original order. If "5/6", "4" and "5" give keys 5, 4 and 5, the result
        ' is 4, 5/6, 5.
        For num As Integer = minVol To maxVol
            For k As Integer = 0 To SortVol.Length - 1
                Dim volParts() As String = SortVol(k).Split("/"c, ","c, "-"c)
                If num = Fc.RomanToDigit(volParts(0)) Then sorted = sorted & SortVol(k) & ","
            Next
        Next
        ' The ordered list replaces the unordered one, because getSearchResult builds one tab per
        ' entry in this order.
        SortVol = Fc.subSymbol(sorted).Split(","c)
    End Sub

    Private Sub Sorting(ByVal arr() As String, ByVal minidx As Integer, ByVal maxidx As Integer)
    End Sub

    ''' <summary>
    ''' Reads the holding's current pattern through Fc.CurrentPt. Element 0 gives the line number
    ''' and element 1 gives the subfield text.
    ''' </summary>
    Private Sub Current853()
        Dim pt() As String = Fc.CurrentPt(Hold)
        line = CInt(pt(0))
        ' SubfieldCode is replaced with ChrW(31) so that SplitSubF can find subfield x in the
        ' text.
        fields = pt(1).Replace(SubfieldCode, ChrW(31))
        x853 = Fc.subSymbol(Fc.SplitSubF(fields, "x", 2))
    End Sub

    ''' <summary>
    ''' Opens the item form in add mode for check-in Chk, using the bibid of the current holding,
    ''' which is read from lib_srlmarcholding first.
    ''' </summary>
    Private Sub AddItem(ByVal Chk As String)
        Dim rows() As DataRow = SrlDS.Tables("AllCheck").Select("checkinid='" & Chk & "'")
        Dim db As New BelsaVik.Database.DbExecute
        Dim frm As FrmSrlItem
        strSQL = "select bibid from lib_srlmarcholding where holdingid= :hold"
        db.OpenConn(Nothing)
        Comm = New OracleCommand(strSQL, db.Conn)
        Comm.Parameters.Add("hold", OracleDbType.Varchar2).Value = Hold
        DR = Comm.ExecuteReader
        ' Read is called once and bibid is taken from the first row, so the holding is expected to
        ' exist.
        DR.Read()
        Bibid = DR("bibid").ToString
        DR.Close()
        db.CloseConn(Nothing)
        frm = New FrmSrlItem(Bibid, "", Chk, Hold, BelsaVik.OpenMode.Add)
        ' Only when the item form returns OK and the host is FrmMainCheckin does the view switch
        ' to tab index 3. The contents of T4 are then replaced with a fresh ItemList for the same
        ' bibid.
        If frm.ShowDialog = DialogResult.OK Then
            If Me.ParentForm.Name = "FrmMainCheckin" Then
                CType(Me.ParentForm, FrmMainCheckin).TabControl1.SelectTab(3)
                CType(Me.ParentForm, FrmMainCheckin).T4.Controls.Clear()
                Dim itmList As New ItemList(Bibid)
                itmList.Dock = DockStyle.Fill
                CType(Me.ParentForm, FrmMainCheckin).T4.Controls.Add(itmList)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects the selections of every page into StrList, StrIssue, StrStatus, IntNoChk and
    ''' PageLoad, resetting each first so that a repeated call starts from empty.
    ''' </summary>
    Private Sub SelectCheck()
        ' TblCheck is the same table that CreateTable added to SrlDS as AllCheck, so clearing it
        ' here empties what the ImportRow calls below fill.
        TblCheck.Rows.Clear()
        StrList = ""
        StrIssue = ""
        StrStatus = ""
        IntNoChk = 0
        PageLoad = ""
        For i As Integer = 0 To ObjCheckPage.Length - 1
            Select Case Disp
                Case SRLFunction.DisplayMode.Grid
                    If Trim(CType(ObjCheckPage(i), CheckinPage).GetCheckin).Length <> 0 Then
                        ' PageLoad records the ObjCheckPage index of each page that has a
                        ' selection. With selections on pages 0 and 2 it reads "0,2,".
                        PageLoad &= CStr(i) & ","
                        StrList &= CType(ObjCheckPage(i), CheckinPage).GetCheckin
                        StrIssue &= CType(ObjCheckPage(i), CheckinPage).GetIssue
                        StrStatus &= CType(ObjCheckPage(i), CheckinPage).GetStatus
                        IntNoChk += CType(ObjCheckPage(i), CheckinPage).GetNoChk
                        ' ImportRow copies values into AllCheck by column name, so a column a page
                        ' row has but CreateTable lacks is dropped.
                        For Each row As DataRow In CType(ObjCheckPage(i), CheckinPage).GetRow
                            SrlDS.Tables("AllCheck").ImportRow(row)
                        Next
                    End If
                ' In the non-grid mode every page's check-ins and issues are appended without the
                ' blank test, and nothing is added to AllCheck, PageLoad or IntNoChk.
                Case Else
                    StrList &= CType(ObjCheckPage(i), CheckinPage2).GetCheckin
                    StrIssue &= CType(ObjCheckPage(i), CheckinPage2).GetIssue
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Defines the AllCheck table and adds it to SrlDS. It must run before SelectCheck and AddItem,
    ''' which both use that table, and it can run only once per SrlDS because table names must be
    ''' unique there.
    ''' </summary>
    Private Sub CreateTable()
        TblCheck = New DataTable("AllCheck")
        TblCheck.Columns.Add("checkinid", GetType(String))
        TblCheck.Columns.Add("en1", GetType(String))
        TblCheck.Columns.Add("en2", GetType(String))
        TblCheck.Columns.Add("en3", GetType(String))
        TblCheck.Columns.Add("en4", GetType(String))
        TblCheck.Columns.Add("en5", GetType(String))
        TblCheck.Columns.Add("en6", GetType(String))
        TblCheck.Columns.Add("en7", GetType(String))
        TblCheck.Columns.Add("en8", GetType(String))
        TblCheck.Columns.Add("ch1", GetType(String))
        TblCheck.Columns.Add("ch2", GetType(String))
        TblCheck.Columns.Add("ch3", GetType(String))
        TblCheck.Columns.Add("ch4", GetType(String))
        TblCheck.Columns.Add("ch5", GetType(String))
        TblCheck.Columns.Add("expectdate", GetType(String))
        TblCheck.Columns.Add("receivedate", GetType(String))
        TblCheck.Columns.Add("checkstatus", GetType(String))
        TblCheck.Columns.Add("srlstsdesc", GetType(String))
        TblCheck.Columns.Add("issuetype", GetType(String))
        TblCheck.Columns.Add("idxfinishstatus", GetType(String))
        TblCheck.Columns.Add("tagline", GetType(String))
        TblCheck.Columns.Add("startpur", GetType(String))
        TblCheck.Columns.Add("itemid", GetType(String))
        TblCheck.Columns.Add("note", GetType(String))
        ' orderno is the only non-string column, so imported values must convert to Integer.
        TblCheck.Columns.Add("orderno", GetType(Integer))
        SrlDS.Tables.Add(TblCheck)
    End Sub
End Class

''' <summary>
''' Quick check-in by ISSN. The constructor only stores the ISSN, and QuickCheck does all the lookup
''' and database work. After a check-in, GetHold returns the holding that was handled.
''' </summary>
Public Class QuickCheckin
    Dim ISSN As String
    Dim HoldID As String
    Dim strSQL As String
    Dim Lang As String
    Dim Comm As OracleCommand
    Dim dr As OracleDataReader
    Dim da As OracleDataAdapter
    Dim ds As DataSet = New DataSet
    Dim FC As SRLFunction = New SRLFunction
    Dim dtsub As DataTable = New DataTable

    Public Sub New(ByVal ISSN As String)
        Me.ISSN = ISSN
    End Sub

    Public ReadOnly Property GetHold() As String
        Get
            Return HoldID
        End Get
    End Property

    ''' <summary>
    ''' Returns Yes after a check-in, No when the user declines, and Cancel when nothing is waiting.
    ''' A Cancel answer in the dialog, or a failed connection, leaves the function without a Return,
    ''' so it yields the default DialogResult.None.
    ''' </summary>
    Public Function QuickCheck() As DialogResult
        Dim saved As Boolean = False
        Dim msg As String = ""
        Dim checkinId As String = ""
        Dim issnLen As Integer = ISSN.Length
        Dim locId As String = BelsaVik.Library.LibConfig.LocationID
        Dim locInit As String = ""
        Dim db As BelsaVik.Database.DbExecute
        Dim cmd As OracleCommand
        Dim subf As String
        strSQL = "select checkinid, a.expectdate, title,f.locationinitial, subfield, checkstatus, issuetype, tagline, a.holdingid, "
        strSQL &= "a.enumlev1 as ce1, a.enumlev2 as ce2, a.enumlev3 as ce3, a.enumlev4 as ce4, a.enumlev5 as ce5, a.enumlev6 as ce6, "
        strSQL &= "a.chrolev1 as cc1, a.chrolev2 as cc2, a.chrolev3 as cc3, a.chrolev4 as cc4 "
        strSQL &= "from lib_srlcheckin a, lib_bibisbn b, lib_srlmarcholding c, lib_bibinfo d, lib_srltaglist e,lib_location f "
        ' Only the library's configured location, statuses 28, 30 and 31, and the listed issue
        ' types qualify. Results are ordered by expectdate, so row 0 is the earliest expected
        ' issue.
        strSQL &= "where c.bibid=b.bibid and b.bibid=d.bibid and a.holdingid=c.holdingid and c.locationid = :loc and c.locationid = f.locationid and b.tagid='022' and checkstatus in(28,30,31) and "
        ' The stored ISSN has its hyphens removed and is cut to the input length, so the input
        ' acts as a prefix. An input "12345678" matches a stored "1234-5678".
        strSQL &= "substr(replace(b.isbnissn,'-',''),0," & CStr(issnLen) & ")=:issn and tagline = e.linenumber "
        strSQL &= "and e.holdingid=c.holdingid and issuetype in(26, 50, 52, 53, 54, 55, 58) "
        strSQL &= "order by a.expectdate"
        db = New BelsaVik.Database.DbExecute
        If db.OpenConn(Nothing) Then
            cmd = db.Conn.CreateCommand
            da = New OracleDataAdapter(strSQL, db.Conn)
            da.SelectCommand.Parameters.Add("loc", OracleDbType.Varchar2).Value = locId
            da.SelectCommand.Parameters.Add("issn", OracleDbType.Varchar2).Value = ISSN
            da.Fill(ds, "QuickChk")
            db.CloseConn(Nothing)
            If ds.Tables("QuickChk").Rows.Count > 0 Then
                With ds.Tables("QuickChk").Rows(0)
                    ' ChrW(30) is removed from the subfield text so that only the ChrW(31)-led
                    ' subfields remain for SplitSubF.
                    subf = .Item("subfield").ToString.Replace(ChrW(30), "")
                    checkinId = .Item("checkinid").ToString
                    HoldID = .Item("holdingid").ToString
                    locInit = .Item("locationinitial").ToString
                    SRLGlobalVar.dsVerify = New DataSet
                    FC.SearchSubfields("008", HoldID, SRLFunction.MarcType.Holding)
                    dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
                    With dtsub.Rows(0)
                        ' The language code is the three characters at offset 22 of the holding's
                        ' 008 subfield text, which therefore needs at least 25 characters.
                        ' ChangeDisplay uses it for the chronology values.
                        Lang = .Item("subfield").ToString.Substring(22, 3)
                    End With
                    msg = "ท่านต้องลงทะเบียนวารสารชื่อ " & vbCrLf & .Item("title").ToString & vbCrLf
                    msg = msg & "Holdingid: " & HoldID & " ของสาขา: " & locInit & vbCrLf
                    ' Each enumeration subfield a to f that the pattern defines adds its caption
                    ' and the matching ce1 to ce6 value.
                    If subf.IndexOf(ChrW(31) & "a") <> -1 Then msg = msg & FC.SplitSubF(subf, "a", 2) & .Item("cE1").ToString & " "
                    If subf.IndexOf(ChrW(31) & "b") <> -1 Then msg = msg & FC.SplitSubF(subf, "b", 2) & .Item("cE2").ToString & " "
                    If subf.IndexOf(ChrW(31) & "c") <> -1 Then msg = msg & FC.SplitSubF(subf, "c", 2) & .Item("cE3").ToString & " "
                    If subf.IndexOf(ChrW(31) & "d") <> -1 Then msg = msg & FC.SplitSubF(subf, "d", 2) & .Item("cE4").ToString & " "
                    If subf.IndexOf(ChrW(31) & "e") <> -1 Then msg = msg & FC.SplitSubF(subf, "e", 2) & .Item("cE5").ToString & " "
                    If subf.IndexOf(ChrW(31) & "f") <> -1 Then msg = msg & FC.SplitSubF(subf, "f", 2) & .Item("cE6").ToString & " "
                    msg &= "("
                    ' Chronology subfields l, k, j and i are shown in that order with cc4 down to
                    ' cc1, so the highest level comes first inside the parentheses.
                    If subf.IndexOf(ChrW(31) & "l") <> -1 Then msg = msg & FC.ChangeDisplay(.Item("cC4").ToString, FC.SplitSubF(subf, "l", 2), Lang) & " "
                    If subf.IndexOf(ChrW(31) & "k") <> -1 Then msg = msg & FC.ChangeDisplay(.Item("cC3").ToString, FC.SplitSubF(subf, "k", 2), Lang) & " "
                    If subf.IndexOf(ChrW(31) & "j") <> -1 Then msg = msg & FC.ChangeDisplay(.Item("cC2").ToString, FC.SplitSubF(subf, "j", 2), Lang) & " "
                    If subf.IndexOf(ChrW(31) & "i") <> -1 Then msg = msg & FC.ChangeDisplay(.Item("cC1").ToString, FC.SplitSubF(subf, "i", 2), Lang)
                    msg &= ")"
                    msg &= vbCrLf & "ใช่หรือไม่"
                End With
            End If
            ' msg stays empty only when the query returned no rows, which leads to the not-found
            ' message and Cancel.
            If msg <> "" Then
                With ds.Tables("QuickChk").Rows(0)
                    Dim res As DialogResult = MessageBox.Show(msg, "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Select Case res
                        Case DialogResult.Yes
                            ' For status 31 the claim entry of this check-in is cleared before the
                            ' status changes.
                            If .Item("checkstatus").ToString = "31" Then
                                strSQL = "update lib_srlclaimlst set claimflag='0' where checkinid=:chk"
                                If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                                cmd = New OracleCommand(strSQL, db.Conn)
                                cmd.Parameters.Add("chk", OracleDbType.Varchar2).Value = checkinId
                                cmd.ExecuteNonQuery()
                                db.CloseConn(Nothing)
                            End If
                            strSQL = "update lib_srlcheckin set "
                            strSQL &= "checkstatus=29, prevstatusdate=:prev, "
                            strSQL &= "receivedate=:rcv "
                            If .Item("issuetype").ToString = "50" Then
                                strSQL &= ",note='วารสารเย็บเล่ม' "
                            End If
                            strSQL &= "where checkinid=:chk"
                            If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                            cmd = New OracleCommand(strSQL, db.Conn)
                            ' prevstatusdate keeps the old status and the old expect date joined
                            ' by a comma. receivedate is the system date as yyyyMMdd.
                            cmd.Parameters.Add("prev", OracleDbType.Varchar2).Value = .Item("checkstatus").ToString & "," & .Item("expectdate").ToString
                            cmd.Parameters.Add("rcv", OracleDbType.Varchar2).Value = Format(FC.systemDate(), "yyyyMMdd")
                            cmd.Parameters.Add("chk", OracleDbType.Varchar2).Value = checkinId
                            cmd.ExecuteNonQuery()
                            db.CloseConn(Nothing)
                            ' For issue type 50, the items of the check-ins sharing its bindid
                            ' with issue type 26 and status 48 get new status and class values. If
                            ' the DelItem parameter is "0", their barcode is also set to '-'.
                            If .Item("issuetype").ToString = "50" Then
                                strSQL = "update lib_item set itemstatusid=34, itemclassid=9 where itemid in "
                                strSQL &= "(select itemid from lib_srlcheckinitem where checkinid in "
                                strSQL &= "(select checkinid from lib_srlcheckin where bindid ="
                                strSQL &= "(select bindid from lib_srlcheckin where checkinid=:chk) "
                                strSQL &= "and issuetype=26 and checkstatus=48))"
                                If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                                cmd = New OracleCommand(strSQL, db.Conn)
                                cmd.Parameters.Add("chk", OracleDbType.Varchar2).Value = checkinId
                                cmd.ExecuteNonQuery()
                                db.CloseConn(Nothing)
                                strSQL = "select value from lib_parameter where key='DelItem'"
                                If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                                cmd = New OracleCommand(strSQL, db.Conn)
                                dr = cmd.ExecuteReader
                                dr.Read()
                                If dr("value").ToString = "0" Then
                                    strSQL = "update lib_item set barcode='-' where itemid in "
                                    strSQL &= "(select itemid from lib_srlcheckinitem where checkinid in "
                                    strSQL &= "(select checkinid from lib_srlcheckin where bindid ="
                                    strSQL &= "(select bindid from lib_srlcheckin where checkinid=:chk) "
                                    strSQL &= "and issuetype=26 and checkstatus=48))"
                                    cmd = New OracleCommand(strSQL, db.Conn)
                                    cmd.Parameters.Add("chk", OracleDbType.Varchar2).Value = checkinId
                                    cmd.ExecuteNonQuery()
                                End If
                                db.CloseConn(Nothing)
                            End If
                            ' An item link row with empty itemid and jmarcid is always written for
                            ' the checked-in issue.
                            strSQL = "insert into lib_srlcheckinitem(checkinid, itemid, jmarcid) values(:chk,'','')"
                            If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                            cmd = New OracleCommand(strSQL, db.Conn)
                            cmd.Parameters.Add("chk", OracleDbType.Varchar2).Value = checkinId
                            cmd.ExecuteNonQuery()
                            db.CloseConn(Nothing)
                            ' The count of issues still waiting for this holding is taken after
                            ' the update, so the issue just received is no longer counted.
                            strSQL = "select count(checkinid) from lib_srlcheckin where holdingid=:hold "
                            strSQL &= "and checkstatus in(28,30,31) and issuetype in(26, 50, 52, 53, 54, 55, 58)"
                            If db.CloseConn(Nothing) Then db.OpenConn(Nothing)
                            cmd = New OracleCommand(strSQL, db.Conn)
                            cmd.Parameters.Add("hold", OracleDbType.Varchar2).Value = .Item("holdingid").ToString
                            Dim remain As Integer = CInt(cmd.ExecuteScalar)
                            db.CloseConn(Nothing)
                            saved = True
                            ' History, binding preparation, the tag line and the leader are
                            ' updated after the check-in has been written.
                            FC.saveHistory(checkinId, 18)
                            FC.BindPrepare(.Item("holdingid").ToString, SRLFunction.ActType.Checkin)
                            FC.UpTag(.Item("holdingid").ToString, CInt(.Item("tagline").ToString))
                            FC.UpdateLeader(.Item("holdingid").ToString)
                            If saved Then
                                MessageBox.Show("บันทึกการลงทะเบียนเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' When no waiting issue remains, the holding is renewed and a new
                                ' check-in card is created. History code 21 is saved only if the
                                ' card creation succeeds.
                                If remain = 0 Then
                                    FC.Renew(.Item("holdingid").ToString)
                                    Dim cic As New CheckInCard
                                    If cic.createCIC(.Item("holdingid").ToString, .Item("tagline").ToString, BelsaVik.SerialMode.Renew) Then FC.saveHistory(.Item("holdingid").ToString, 21)
                                End If
                            End If
                            Return res
                        Case DialogResult.No
                            Return res
                    End Select
                End With
            Else
                ' Reached when no row matched the ISSN, location, status and issue-type
                ' conditions.
                MessageBox.Show("ไม่พบวารสารที่รอลงทะเบียน", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return DialogResult.Cancel
            End If
        End If
    End Function
End Class
