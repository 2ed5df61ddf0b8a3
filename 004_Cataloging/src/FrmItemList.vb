' Shows one catalog record: a header with bib id, title and author, its item copies in dgvItem,
' its MARC worksheet, and a cover thumbnail in a browser control. getForm is the entry point. It
' loads items and then the header, and on a parallel site it draws both partly from the remote
' service through the linked id kept in bibid2_0; otherwise it also loads the MARC rows. Grid
' clicks and toolbar buttons open item editors, add a copy, or delete or move checked items. Each
' of these ends by calling loadItem to refresh the grid, and the database changes are followed by
' history records and UpdateIndex. strSQL is shared scratch text that every query overwrites.
Imports System.ServiceModel
Imports BelsaVik
Imports BelsaVik.Database
Imports Cataloging.GlobalFunction
Public NotInheritable Class FrmItemList
    Implements ItfItemList
    Const formID As Integer = 17
    Private _bibid As String
    ''' <summary>
    ''' Linked record id on the remote side, looked up from lib_acqlinkbibid on a parallel site and
    ''' kept afterwards; while it is empty, header and items come only from the local database.
    ''' </summary>
    Private bibid2_0 As String
    ''' <summary>
    ''' Shared by every method and overwritten by each query, so no method may rely on its value
    ''' after calling another method.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Replaces the ChrW(31) subfield delimiter when MARC data is shown in the worksheet.
    ''' </summary>
    Private SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' picPath is the base used to list cover files and dwnPath the base URL for downloading them;
    ''' both stay empty until getUrlPath finds a "Book Cover" row.
    ''' </summary>
    Private picPath As String = ""
    Private dwnPath As String = ""

    ''' <summary>
    ''' Remote client used only on parallel sites, for the basic record info and the item list of
    ''' the linked record.
    ''' </summary>
    Dim dorlavex3service As New walaiclm3service.ServiceSoapClient
    ''' <summary>
    ''' Replaces the header cell of the checkbox column with a DatagridViewCheckBoxHeader after the
    ''' designer has built the grid.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ColChk.HeaderCell = New DatagridViewCheckBoxHeader
    End Sub
    ''' <summary>
    ''' Keeps the record id for later handlers and returns the form itself for the caller to show.
    ''' </summary>
    Public Function getForm(bibid As String) As Form Implements ItfItemList.getForm
        _bibid = bibid

        ' loadItem runs first so bibid2_0 is filled before loadHeader decides whether to read the
        ' header from the remote service on a parallel site.
        loadItem(bibid) : loadHeader(bibid)
        'ถ้าเป็นห้องสมุดคู่ขนาน
        If Parameters.getParamBool("isParallelSite") Then
            ' On a parallel site every control that changes items is hidden, TabPage2 is removed
            ' and loadMarc is skipped, so the worksheet stays empty.
            Panel2.Visible = False
            tsbDel.Visible = False
            tsbMove.Visible = False
            TabControl1.TabPages.Remove(TabPage2)
            ColAdd.Visible = False
            ColDel.Visible = False
            ColChk.Visible = False
        Else
            loadMarc(bibid)
        End If
        ' Must run before the cover URL below is built, because it fills dwnPath.
        getUrlPath()

        ' Strips "b" and round-trips through CInt to drop leading zeros: "b00001234" gives "1234".
        ' Any other non-digit left in the id makes CInt throw.
        Dim bookId = CInt(_bibid.Replace("b", "")).ToString
        ' Gives dwnPath/1234/1234-fc-t.gif?r=<ticks>; the changing tick value makes each request a
        ' new URL, so a cached old thumbnail is not reused.
        Dim urlP = dwnPath + "/" + bookId + "/" + bookId + "-fc-t.gif?r=" + DateAndTime.Now.Ticks.ToString()
        Dim cb As Action = AddressOf showFullCover
        ' Local fallback image turned into a URL-style path by encoding spaces as %20, passed as
        ' the error image for the browser.
        Dim errorP = My.Application.Info.DirectoryPath.Replace(" ", "%20") + "/NoImageBook.png"
        Dim iob As New ImageOnBrowser
        ' showFullCover is handed to ImageOnBrowser as the callback for this thumbnail.
        iob.NavigateUrl(wbsCover, urlP, True, "", errorP, cb)
        Return Me
    End Function
    Public ReadOnly Property getBibID As String Implements ItfItemList.getBibID
        Get
            Return _bibid
        End Get
    End Property
    ''' <summary>
    ''' Lists files under picPath/images/&lt;bookId&gt;, with the listing returned as one
    ''' "?"-separated string, and opens the full-size cover dialog only if a name starts with
    ''' "&lt;bookId&gt;-fc-a.jpg"; otherwise nothing happens.
    ''' </summary>
    Private Sub showFullCover()
        Dim bookId = CInt(_bibid.Replace("b", "")).ToString
        Dim fileOp As New FileOperator
        Dim fileName = fileOp.GetAllFile(picPath, "/images/" + bookId, RetrieveType.filename, SolrFilter.Begin).Split("?").ToList
        If fileName.Any(Function(o) o.StartsWith(bookId + "-fc-a.jpg")) Then
            Dim f As New FrmFullBookCover(dwnPath + "/" + bookId + "/" + bookId + "-fc-a.jpg")
            f.ShowDialog()
        End If
    End Sub
    Private Sub loadHeader(bibid As String)
        Dim dt As DataTable
        Dim db As New Database.DbExecute
        If Parameters.getParamBool("isParallelSite") AndAlso bibid2_0 <> "" Then
            dt = dorlavex3service.GetBibBasicInfo(bibid2_0)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "2") + vbCrLf + "ไม่พบข้อมูล", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            strSQL = "select bibid, title, author, mattypeid from lib_bibinfo where bibid=:BibID "
            dt = db.GetRows(strSQL, New Database.SQLParam() {New Database.SQLParam(":BibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
            If dt Is Nothing Then
                Dim err = db.GetError
                If err <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If
        ' Only the first row of the result is used; the grid gets three rows: id, title and
        ' author.
        dgvHeader.Rows.Clear()
        With dt.Rows(0)
            ' A parallel site without a link shows a blank Bib ID even though title and author
            ' come from the local row.
            If Parameters.getParamBool("isParallelSite") AndAlso bibid2_0 = "" Then
                dgvHeader.Rows.Add("Bib ID", "")
            Else
                dgvHeader.Rows.Add("Bib ID", .Item("bibid").ToString)
            End If
            dgvHeader.Rows.Add(getMessage("ชื่อเรื่อง"), .Item("title").ToString)
            dgvHeader.Rows.Add(getMessage("ชื่อผู้แต่ง"), .Item("author").ToString)
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the item grid. On a parallel site with a link, the remote items are added first,
    ''' and then the local items are appended below them.
    ''' </summary>
    Private Sub loadItem(bibid As String)
        Dim blankImg = BlankImageColumn.getTransparentImage(16, 16)
        Dim dt As DataTable
        Dim db As New Database.DbExecute

        Dim isParallel = Parameters.getParamBool("isParallelSite")
        ' The link is looked up only while bibid2_0 is empty, so a found id is reused on later
        ' refreshes and an empty result is retried each time.
        If isParallel AndAlso bibid2_0 = "" Then
            bibid2_0 = getBibID2_0(bibid)
        End If

        dgvItem.Rows.Clear()
        If isParallel AndAlso bibid2_0 <> "" Then
            dt = dorlavex3service.GetItemByBib(bibid2_0)
            If Not dt Is Nothing Then
                For Each r As DataRow In dt.Rows
                    ' Rows(…).Count - 1 addresses the row just added, so cells are filled by
                    ' column name rather than by position.
                    dgvItem.Rows.Add(1)
                    With dgvItem.Rows(dgvItem.Rows.Count - 1)
                        .Cells(ColBarcode.Name).Value = r("barcode").ToString
                        .Cells(ColCallNo.Name).Value = r("callno").ToString
                        .Cells(ColUnit.Name).Value = r("unit").ToString
                        .Cells(ColCopy.Name).Value = r("copy").ToString
                        .Cells(ColType.Name).Value = r("collectionname").ToString
                        .Cells(ColLocation.Name).Value = r("locationname").ToString
                        .Cells(ColStatus.Name).Value = r("itemstatusname").ToString
                        .Cells(ColItemID.Name).Value = r("itemid").ToString
                        .Cells(ColStatusID.Name).Value = r("itemstatusid").ToString
                        ' Remote rows with any status other than 15 get a transparent image in the
                        ' edit column; dgvItem_CellClick also ignores such rows on a parallel
                        ' site, so they cannot be opened.
                        If r("itemstatusid").ToString <> "15" Then
                            .Cells(ColEdit.Name).Value = blankImg
                        End If
                    End With
                Next
            End If

        End If
        ' Left joins keep items whose collection, location or status is missing, showing them with
        ' blanks. The location name prefers the Thai column and falls back to English. Only
        ' controlstatus=1 rows are listed, which is why deleteItem's update to '0' hides an item.
        strSQL = "select a.itemid, a.barcode, a.callno, a.unit, a.copy, b.collectionname, nvl(c.locationnamethai, c.locationnameeng) locationname, d.itemstatusname, a.itemstatusid "
        strSQL &= "from lib_item a left join lib_collection b on a.collectionid=b.collectionid "
        strSQL &= "left join lib_location c on a.locationid=c.locationid left join lib_itemstatus d on a.itemstatusid=d.itemstatusid "
        strSQL &= "where a.bibid=:BibID and a.controlstatus=1 "
        ' On a parallel site only local items with status 15 are listed next to the remote ones.
        If isParallel Then strSQL &= "and a.itemstatusid=15 "
        ' Rows are ordered by location name, then collection, unit and copy, so copies of one
        ' place group together.
        strSQL &= "order by nvl(c.locationnamethai, c.locationnameeng), b.collectionname, unit, a.copy "
        dt = db.GetRows(strSQL, New Database.SQLParam() {New Database.SQLParam(":BibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If dt Is Nothing Then
            Dim err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        For Each r As DataRow In dt.Rows
            dgvItem.Rows.Add(1)
            With dgvItem.Rows(dgvItem.Rows.Count - 1)
                .Cells(ColBarcode.Name).Value = r("barcode").ToString
                .Cells(ColCallNo.Name).Value = r("callno").ToString
                .Cells(ColUnit.Name).Value = r("unit").ToString
                .Cells(ColCopy.Name).Value = r("copy").ToString
                .Cells(ColType.Name).Value = r("collectionname").ToString
                .Cells(ColLocation.Name).Value = r("locationname").ToString
                .Cells(ColStatus.Name).Value = r("itemstatusname").ToString
                .Cells(ColItemID.Name).Value = r("itemid").ToString
                .Cells(ColStatusID.Name).Value = r("itemstatusid").ToString
            End With
        Next
        ' Mono fits an AllCells column when a row is added, before its cells are filled, and
        ' leaves out the cell's padding: the call number is fitted once filled, padding added.
        dgvItem.AutoResizeColumn(ColBarcode.Index)
        ColCallNo.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        dgvItem.AutoResizeColumn(ColCallNo.Index, DataGridViewAutoSizeColumnMode.AllCells)
        ColCallNo.Width += ColCallNo.DefaultCellStyle.Padding.Horizontal
        ' Delete and move need at least one row, remote rows included, so both buttons follow the
        ' row count after each refresh.
        tsbDel.Enabled = dgvItem.Rows.Count > 0
        tsbMove.Enabled = dgvItem.Rows.Count > 0

    End Sub
    ''' <summary>
    ''' The IsDisposed check matters because tsbEdit_Click also calls this from the MARC editor's
    ''' FormClosed, which can fire after this form has closed.
    ''' </summary>
    Private Sub loadMarc(bibid As String)
        If IsDisposed Then Exit Sub
        Dim db As New Database.DbExecute
        strSQL = "select tagid, indicator1, indicator2, subfield from ("
        ' The leader is added as a pseudo tag 'Leader' with empty indicators. to_clob gives it the
        ' same type as the subfield column so the UNION ALL lines up.
        strSQL &= "select 'Leader' tagid, '' indicator1, '' indicator2, to_clob(leader) subfield from lib_bibleader where bibid=:LBibID "
        strSQL &= "union all "
        strSQL &= "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:TBibID "
        ' decode maps 'Leader' to '000' so the leader sorts ahead of every numeric tag; the two
        ' parameter names bind the same id once for each branch.
        strSQL &= ") order by decode(tagid, 'Leader', '000', tagid)"
        Dim dt = db.GetRows(strSQL, New Database.SQLParam() {New Database.SQLParam(":LBibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100), New Database.SQLParam(":TBibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If dt Is Nothing Then
            Dim err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        dgvWorkSheet.Rows.Clear()
        For Each r As DataRow In dt.Rows
            dgvWorkSheet.Rows.Add(1)
            With dgvWorkSheet.Rows(dgvWorkSheet.Rows.Count - 1)
                .Cells(ColTag.Name).Value = r.Item("tagid").ToString
                .Cells(ColInd1.Name).Value = r.Item("indicator1").ToString
                .Cells(ColInd2.Name).Value = r.Item("indicator2").ToString
                ' The MARC subfield delimiter (ChrW 31) becomes the configured display code and
                ' the field terminator (ChrW 30) is dropped, so values read as plain text.
                .Cells(ColData.Name).Value = r.Item("subfield").ToString.Replace(ChrW(31), SubfieldCode).Replace(ChrW(30), "")
            End With
        Next
    End Sub
    ''' <summary>
    ''' Each id becomes its own placeholder named after itself: {"i00000010","i00000011"} gives "in
    ''' (:i00000010, :i00000011)" with one bound parameter per id.
    ''' </summary>
    Public Sub deleteItem(itemid() As String) Implements ItfItemList.deleteItem
        Dim err As String
        Dim db As New Database.DbExecute
        strSQL = "select itemstatusid, barcode, itemid from lib_item where itemid in (:" + String.Join(", :", itemid) + ")"
        Dim dt = db.GetRows(strSQL, itemid.Select(Function(itm) New Database.SQLParam(":" + itm, itm, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)).ToArray)
        If dt Is Nothing Then
            err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Only items with status 1 are removed, by setting controlstatus to '0' and writing a
        ' Delete history entry. Any other status shows the barcode in a message and skips that
        ' item while the loop continues.
        For Each r As DataRow In dt.Rows
            If r.Item("itemstatusid").ToString <> "1" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "2") + vbCrLf + getMessage("ทรัพยากรบาร์โค๊ด ""{0}"" มีการใช้งานอยู่ ไม่สามารถลบได้", r.Item("barcode").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                strSQL = "update lib_item set controlstatus='0' where itemid=:ItemID "
                db.Execute(strSQL, New Database.SQLParam() {New Database.SQLParam(":ItemID", r.Item("itemid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
                GlobalFunction.saveItemHistory(r.Item("itemid").ToString, BelsaVik.ItemHistoryProcess.Delete)
            End If
        Next

        ' The record is reindexed once after the loop, even when no item was removed.
        GlobalFunction.UpdateIndex(_bibid)
    End Sub
    ''' <summary>
    ''' Creates a new copy from an existing item: it rejects a blank barcode or one already used by
    ''' an active item, copies call number, unit, price, class, collection, source and location from
    ''' the old item, and uses the DefaultCopy parameter as the new status, or "3" when that
    ''' parameter is empty. Returns True only after the insert, history entry and reindex.
    ''' </summary>
    Private Function addCopy(olditemid As String, barcode As String, accessno As String) As Boolean
        If barcode.Trim.Length = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "1") + vbCrLf + getMessage("รหัสบาร์โค๊ดไม่ถูกต้อง"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim db As New Database.DbExecute
        strSQL = "select count(itemid) from lib_item where barcode=:Barcode and controlstatus='1' "
        Dim count = db.ExecuteScalar(strSQL, New Database.SQLParam() {New Database.SQLParam(":Barcode", barcode, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If count > 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "2") + vbCrLf + getMessage("รหัสบาร์โค้ดซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim defaultValue As String
        Dim err As String
        ' This value goes into :Status below, the new item's status id.
        defaultValue = Parameters.getParam("DefaultCopy")
        If defaultValue = "" Then defaultValue = "3"
        strSQL = "select callno, unit, copy, price, bibid, itemclassid, collectionid, itemsourceid, callnosort, locationid "
        strSQL &= "from lib_item where itemid=:OldItem "
        Dim dt = db.GetRows(strSQL, New Database.SQLParam() {New Database.SQLParam(":OldItem", olditemid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If dt Is Nothing Then
            err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "3") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The sort keys are computed from the old item's call number and unit so the copy sorts
        ' with it.
        Dim callnoSort = NewCallNoSort.CallNoLC.NormalLC(dt.Rows(0).Item("callno").ToString, False).format
        Dim unitSort = NewCallNoSort.CallNoLC.NormalUnit(dt.Rows(0).Item("unit").ToString, False)
        ' The copy number is the old copy plus one when it is numeric: "2" gives "3", while "" or
        ' "v.2" gives "1".
        Dim copyNo = If(dt.Rows(0).Item("copy").ToString <> "" AndAlso IsNumeric(dt.Rows(0).Item("copy")), (CInt(dt.Rows(0).Item("copy")) + 1).ToString, 1.ToString)
        Dim copySort = NewCallNoSort.CallNoLC.NormalCopy(copyNo, False)

        strSQL = "insert into lib_item(itemid, barcode, callno, unit, copy, price, countcheckout, publicnote, staffnote, chkinalert, cirperiodflag, accessionno "
        strSQL &= ", inventflag, bibid, itemclassid, collectionid, itemstatusid, itemsourceid, callnosort, locationid, currentlocationid, unitsort, copysort) "
        ' The new id is the highest existing itemid's digits plus one, padded to eight digits with
        ' an "i" prefix: max "i00000041" gives "i00000042", and an empty table gives "i00000001".
        strSQL &= "values((select 'i'||trim(to_char(to_number(substr(nvl(max(itemid), 'i00000000'), 2))+1, '00000000')) from lib_item)"
        strSQL &= ", :Barcode, :CallNo, :Unit, :Copy, :Price, 0, '', '', '', 0, :AccessNo, "
        strSQL &= "1, :BibID, :ItemClass, :Collection, :Status, :Source, :CallnoSort, :Location1, :Location2, :UnitSort, :CopySort) "
        ' The generated id comes back through the :ItemID output parameter and is read from the
        ' result pairs below.
        strSQL &= "returning itemid into :ItemID"

        Dim param = {
            New Database.SQLParam(":Barcode", barcode, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":CallNo", dt.Rows(0).Item("callno").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Unit", dt.Rows(0).Item("unit").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Copy", copyNo, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Price", dt.Rows(0).Item("price").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":AccessNo", accessno, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":BibID", dt.Rows(0).Item("bibid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":ItemClass", dt.Rows(0).Item("itemclassid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Collection", dt.Rows(0).Item("collectionid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Status", defaultValue, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Source", dt.Rows(0).Item("itemsourceid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":CallnoSort", callnoSort, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Location1", dt.Rows(0).Item("locationid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":Location2", dt.Rows(0).Item("locationid").ToString, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":UnitSort", unitSort, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
            New Database.SQLParam(":CopySort", copySort, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)
            }

        ' Success is judged only by GetError being empty; the returned pairs are then searched for
        ' the ":ItemID" key.
        Dim re = db.ExecuteReturn(strSQL, param, New Database.SQLParam() {New Database.SQLParam(":ItemID", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        err = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "3") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim itemid As String
        itemid = re.First(Function(kv) kv.Key = ":ItemID").Value
        GlobalFunction.saveItemHistory(itemid, BelsaVik.ItemHistoryProcess.Add)
        GlobalFunction.UpdateIndex(_bibid)

        Return True
    End Function
    ''' <summary>
    ''' Returns the linked remote id for a local record, or "" when the query fails, after showing
    ''' code 02.17.7.1.
    ''' </summary>
    Private Function getBibID2_0(bibid As String) As String
        Dim db As New Database.DbExecute
        strSQL = "select bibid from lib_acqlinkbibid where mybibid=:BibID "
        Dim bid = db.GetResult(strSQL, New Database.SQLParam() {New Database.SQLParam(":BibID", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        Dim err = db.GetError
        If err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 7, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If
        Return bid
    End Function
    Private Sub getUrlPath()
        Dim db As New Database.DbExecute
        ' Both URLs come back as one "url|download" string built in SQL and are split on "|"
        ' below.
        Dim sql = "select url||'|'||download from lib_fileurl where groupname=:GroupName "
        Dim s = db.GetResult(sql, New SQLParam() {New SQLParam(":GroupName", "Book Cover", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        ' An error is shown only when the result is empty and the error text is set; an empty
        ' result with no error leaves both paths as they were.
        If s = "" AndAlso db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 8, "1") + vbCrLf + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf s <> "" Then
            picPath = s.Split("|")(0) : dwnPath = s.Split("|")(1)
        End If
    End Sub
    ''' <summary>
    ''' Counts leader rows for the id; zero means no such record, so a message is shown and False
    ''' returned.
    ''' </summary>
    Private Function existBib(bibid As String) As Boolean
        Dim db As New Database.DbExecute
        Dim sql = "select count(*) from lib_bibleader where bibid=:bibid "
        Dim c = db.ExecuteScalar(sql, New SQLParam() {New SQLParam(":bibid", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If c = 0 Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "00", formID, 9, "1") + vbCrLf + "ไม่พบระเบียยนบรรณานุกรม", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Updates the items one at a time and writes an item history entry for each. Then both the
    ''' source record (_bibid) and the target get a bib history entry and a reindex.
    ''' </summary>
    Private Sub moveItem(itemid() As String, bibid As String)
        Dim db As New Database.DbExecute
        For Each i In itemid
            strSQL = "update lib_item set bibid=:bibid where itemid=:itemid "
            db.Execute(strSQL, New SQLParam() {New SQLParam(":bibid", bibid, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                               New SQLParam(":itemid", i, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
            GlobalFunction.saveItemHistory(i, ItemHistoryProcess.ChangeBibID)
        Next
        GlobalFunction.saveBibHistory(_bibid, BibHistoryProcess.ChangeItem)
        GlobalFunction.saveBibHistory(bibid, BibHistoryProcess.ChangeItem)

        GlobalFunction.UpdateIndex(_bibid)
        GlobalFunction.UpdateIndex(bibid)
    End Sub
    ''' <summary>
    ''' Uses the same one-placeholder-per-id IN list as deleteItem. Returns only items with a
    ''' non-blank staff note, keyed by itemid; on a query error it returns an empty dictionary, so
    ''' callers simply skip the extra confirmation.
    ''' </summary>
    Public Function getItemStaffNote(itemid() As String) As Dictionary(Of String, String)
        Dim lst As New Dictionary(Of String, String)
        Dim db As New Database.DbExecute
        strSQL = "select itemid, staffnote from lib_item where itemid in (:" + String.Join(", :", itemid) + ") "
        Dim dt = db.GetRows(strSQL, itemid.Select(Function(itm) New Database.SQLParam(":" + itm, itm, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)).ToArray)
        If dt Is Nothing Then
            Dim err = db.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 11, "1") + vbCrLf + err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return lst
            End If
        End If
        For Each r As DataRow In dt.Rows
            If r("staffnote").ToString.Trim <> "" Then
                lst.Add(r("itemid").ToString, r("staffnote").ToString)
            End If
        Next
        Return lst
    End Function
    ''' <summary>
    ''' After the cover upload dialog closes, the thumbnail is requested again with fresh ticks so a
    ''' new cover shows; no full-size callback is attached this time.
    ''' </summary>
    Private Sub btnCover_Click(sender As Object, e As EventArgs) Handles btnCover.Click
        Dim upd As New FrmBookCover(_bibid)
        upd.ShowDialog()
        Dim bookId = CInt(_bibid.Replace("b", "")).ToString
        Dim urlP = dwnPath + "/" + bookId + "/" + bookId + "-fc-t.gif?r=" + DateAndTime.Now.Ticks.ToString()
        Dim cb As Action = Nothing
        Dim errorP = My.Application.Info.DirectoryPath.Replace(" ", "%20") + "/NoImageBook.png"
        Dim iob As New ImageOnBrowser
        iob.NavigateUrl(wbsCover, urlP, True, "", errorP, cb)
    End Sub

    ''' <summary>
    ''' Opens the MARC editor as a maximized MDI child without waiting, and reloads the worksheet
    ''' from the database when it closes.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        Dim mf As New FrmMarcEditor(RecordSource.BibID)
        mf.getForm(_bibid, OpenBibMode.Edit)
        AddHandler mf.FormClosed, Sub() loadMarc(_bibid)
        mf.MdiParent = PublicVar.MainForm
        mf.WindowState = FormWindowState.Maximized
        mf.Show()
    End Sub

    ''' <summary>
    ''' Header clicks (index -1) are ignored, and on a parallel site only rows with status 15
    ''' respond; the column clicked decides the action.
    ''' </summary>
    Private Sub dgvItem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        If Parameters.getParamBool("isParallelSite") AndAlso CStr(dgvItem.Rows(e.RowIndex).Cells(ColStatusID.Name).Value) <> "15" Then
            Exit Sub
        End If
        Dim colName = dgvItem.Columns(e.ColumnIndex).Name
        Select Case colName
            Case ColEdit.Name
                ' Serial records are edited with FrmSrlItem, loaded at run time from
                ' SerialControl\SerialControl.exe and used only if it implements ItfSrlItem; other
                ' records use FrmItem. The grid reloads only when the editor returns OK.
                If getMatType(_bibid) = BelsaVik.MatType.Serial Then
                    Dim serialAssm = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\SerialControl\SerialControl.exe")
                    Dim type As Type = serialAssm.GetType(serialAssm.GetName.Name + ".FrmSrlItem")
                    If GetType(BelsaVik.ItfSrlItem).IsAssignableFrom(type) Then
                        Dim interface1 As BelsaVik.ItfSrlItem = CType(Activator.CreateInstance(type), BelsaVik.ItfSrlItem)
                        Dim f1 = interface1.getForm(_bibid, CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value), "", "", OpenMode.Edit)
                        If f1.ShowDialog() = DialogResult.OK Then
                            loadItem(_bibid)
                        End If
                    Else
                        MessageBox.Show(getMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    Dim f As New FrmItem(_bibid, CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value), OpenMode.Edit)
                    If f.ShowDialog() = DialogResult.OK Then
                        loadItem(_bibid)
                    End If
                End If
            Case ColDel.Name
                Dim msg = getMessage("คุณต้องการลบรายการทรัพยากร ""{0}"" ใช่หรือไม่", dgvItem.CurrentRow.Cells(ColBarcode.Name).Value.ToString)
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Any staff notes on the item are listed so the user can still cancel before
                    ' the delete.
                    Dim lstStaffNote = getItemStaffNote(New String() {CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value)})
                    If lstStaffNote IsNot Nothing AndAlso lstStaffNote.Count > 0 Then
                        Dim lstItmStf = lstStaffNote.Select(Function(o) o.Key + " " + o.Value)
                        If MessageBox.Show(String.Join(vbCrLf, lstItmStf.ToArray) + vbCrLf + vbCrLf + "คุณต้องการดำเนินการต่อหรือไม่", "ข้อมูลถึงเจ้าหน้าที่", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                    End If

                    deleteItem(New String() {CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value)})
                    loadItem(_bibid)
                End If
            ' Asks for a required barcode, checked by requireValue, and an optional accession
            ' number; the clicked row's item is the template passed to addCopy.
            Case ColAdd.Name
                Dim dlg As New FrmInputBox(getMessage("รายการทรัพยากร"), getMessage("โปรดกรอกข้อมูล"))
                dlg.addTextBox(getMessage("รหัสบาร์โค๊ด"), "", True, AddressOf requireValue, False)
                dlg.addTextBox(getMessage("เลขทะเบียน"), "", False, Nothing, False)
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim ctrls = dlg.getResultControl
                    If addCopy(CStr(dgvItem.Rows(e.RowIndex).Cells(ColItemID.Name).Value), ctrls(0).Text, ctrls(1).Text) Then loadItem(_bibid)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Validator handed to FrmInputBox: a required field that is blank after trimming shows its
    ''' label and returns False; everything else passes.
    ''' </summary>
    Private Function requireValue(require As Boolean, label As String, ctrl As Control) As Boolean
        If require AndAlso ctrl.Text.Trim = "" Then
            MessageBox.Show(String.Concat("โปรดกรอก """, label, """"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same serial and non-serial editors as the edit column, but in Add mode with an
    ''' empty item id.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        If getMatType(_bibid) = BelsaVik.MatType.Serial Then
            Dim serialAssm = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath + "\SerialControl\SerialControl.exe")
            Dim type As Type = serialAssm.GetType(serialAssm.GetName.Name + ".FrmSrlItem")
            If GetType(BelsaVik.ItfSrlItem).IsAssignableFrom(type) Then
                Dim interface1 As BelsaVik.ItfSrlItem = CType(Activator.CreateInstance(type), BelsaVik.ItfSrlItem)
                Dim f As Form = interface1.getForm(_bibid, "", "", "", OpenMode.Add)
                If f.ShowDialog() = DialogResult.OK Then
                    loadItem(_bibid)
                End If
            Else
                MessageBox.Show(getMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            Dim f As New FrmItem(_bibid, "", OpenMode.Add)
            If f.ShowDialog() = DialogResult.OK Then
                loadItem(_bibid)
            End If
        End If
    End Sub

    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click
        ' Commits a checkbox still being edited so a box ticked just before pressing the button is
        ' counted.
        dgvItem.EndEdit()
        ' The query is lazy and runs again on each ToList, Count and ToArray; the rows do not
        ' change in between, so each run yields the same ids.
        Dim lst = From r As DataGridViewRow In dgvItem.Rows
                  Where CBool(r.Cells(ColChk.Name).Value) = True
                  Select CStr(r.Cells(ColItemID.Name).Value)
        If lst Is Nothing OrElse lst.ToList.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim msg = getMessage("คุณต้องการลบรายการทรัพยากรจำนวน {0} รายการ ใช่หรือไม่", lst.Count.ToString)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim lstStaffNote = getItemStaffNote(lst.ToArray)
            If lstStaffNote IsNot Nothing AndAlso lstStaffNote.Count > 0 Then
                Dim lstItmStf = lstStaffNote.Select(Function(o) o.Key + " " + o.Value)
                If MessageBox.Show(String.Join(vbCrLf, lstItmStf.ToArray) + vbCrLf + vbCrLf + "คุณต้องการดำเนินการต่อหรือไม่", "ข้อมูลถึงเจ้าหน้าที่", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            ' deleteItem itself skips items whose status is not 1, so some checked items may
            ' remain after the reload.
            deleteItem(lst.ToArray)
            loadItem(_bibid)
        End If
    End Sub

    ''' <summary>
    ''' A double-click on any cell acts as a click on that row's edit column.
    ''' </summary>
    Private Sub dgvItem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItem.CellDoubleClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        dgvItem_CellClick(dgvItem, New DataGridViewCellEventArgs(ColEdit.Index, e.RowIndex))
    End Sub

    ''' <summary>
    ''' Header and worksheet cells can enter edit mode, but their text boxes are read-only, so
    ''' values cannot be changed here.
    ''' </summary>
    Private Sub dgv_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvHeader.EditingControlShowing, dgvWorkSheet.EditingControlShowing
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Copies the worksheet as displayed, with subfield codes already replaced, into a MARC table
    ''' for the print preview.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Dim ds As New PrintDS.MARCDataTable
        For Each r As DataGridViewRow In dgvWorkSheet.Rows
            ds.AddMARCRow(CStr(r.Cells(ColTag.Name).Value), CStr(r.Cells(ColInd1.Name).Value), CStr(r.Cells(ColInd2.Name).Value), CStr(r.Cells(ColData.Name).Value))
        Next
        Dim p As New PrintMarcFrm(ds)
        p.ShowDialog()
    End Sub

    Private Sub tsbMove_Click(sender As Object, e As EventArgs) Handles tsbMove.Click
        dgvItem.EndEdit()
        Dim lst = From r As DataGridViewRow In dgvItem.Rows
                  Where CBool(r.Cells(ColChk.Name).Value) = True
                  Select CStr(r.Cells(ColItemID.Name).Value)
        If lst Is Nothing OrElse lst.ToList.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกรายการที่ต้องการย้ายระเบียน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A blank answer cancels; a target id that is not in lib_bibleader is rejected by existBib
        ' before any confirmation.
        Dim bibid = InputBox("โปรดระบุหมายเลขระเบียยนบรรณานุกรม")
        If bibid.Trim = "" Then Exit Sub
        If Not existBib(bibid) Then Exit Sub
        Dim msg = getMessage("คุณต้องการย้ายระเบียนทรัพยากรจำนวน {0} รายการ ไปยัง {1} ใช่หรือไม่", lst.Count.ToString, bibid)
        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim lstStaffNote = getItemStaffNote(lst.ToArray)
            If lstStaffNote IsNot Nothing AndAlso lstStaffNote.Count > 0 Then
                Dim lstItmStf = lstStaffNote.Select(Function(o) o.Key + " " + o.Value)
                If MessageBox.Show(String.Join(vbCrLf, lstItmStf.ToArray) + vbCrLf + vbCrLf + "คุณต้องการดำเนินการต่อหรือไม่", "ข้อมูลถึงเจ้าหน้าที่", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            ' Moved items belong to another record afterwards, so the reload of _bibid no longer
            ' lists them.
            moveItem(lst.ToArray, bibid)
            loadItem(_bibid)
        End If
    End Sub
End Class
