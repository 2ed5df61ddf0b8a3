' Edits one library item record tied to a bib record in a Windows Forms dialog, loading it from
' the Oracle catalogue tables and saving it back in one transaction. getForm is the entry point:
' it stores the bib id, item id and mode, and looks up the linked bib id when the isParallelSite
' parameter is on. It then binds the lookup lists in loadForm before loadItem selects the item's
' values, because a combo can only select a value its bound list holds. Saving runs from
' btnSuccess_Click, which copies the controls into a walaiclm3service.ItemPart, through
' Loading.Show to saveItem. saveItem writes the item, its loan period, accompanying links and a
' 518 note, and on a parallel site also sends bib and item through dorlavex3service. The fields
' _bibid, _itemid, _mode, bibid2_0, accomList and prevStatus carry state between these steps, and
' strSQL is scratch text reused by most queries.
Imports BelsaVik, BelsaVik.Database, BelsaVik.Dates, BelsaVik.Member

Public NotInheritable Class FrmItem
    Implements ItfItem

#Region " Declare variable "
    Private Const formID As Integer = 21
    ''' <summary>
    ''' Bib id set by getForm; it feeds the header, the call-number list, the insert and the 518
    ''' note check.
    ''' </summary>
    Private _bibid As String
    ''' <summary>
    ''' In Insert mode saveItem overwrites this with the id returned by the insert, so the later
    ''' period, link and history writes use the new item's id.
    ''' </summary>
    Private _itemid As String
    ''' <summary>
    ''' Read by nearly every step: View_Only locks the controls and turns Save into Close, Insert
    ''' makes saveItem insert rather than update.
    ''' </summary>
    Private _mode As OpenMode

    ''' <summary>
    ''' Shared by most methods; each query assigns it fully before running, so no method relies on
    ''' text left by another. loadHistory uses its own local of the same name instead.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Starts empty. Only btnAccLink_Click replaces it; once it has, saveItem writes exactly these links, and
    ''' until then it keeps the stored ones.
    ''' </summary>
    Private accomList As List(Of String) = New List(Of String)
    ''' <summary>
    ''' True once the accompany dialog returned OK outside view mode; saveItem then deletes all
    ''' stored links before writing accomList, so an empty list from the dialog removes every link.
    ''' </summary>
    Private accomTaken As Boolean = False
    ''' <summary>
    ''' Status id as loaded by loadItem; btnSuccess_Click compares it with the chosen status to
    ''' decide whether the open-loan check is needed.
    ''' </summary>
    Private prevStatus As String = ""

    ''' <summary>
    ''' Bib id on the linked side, read from lib_acqlinkbibid by getBibID2_0 and empty when there is
    ''' no link or the site is not parallel. saveItem fills it when an item is inserted for a bib
    ''' that has no link yet, and later steps branch on whether it is empty.
    ''' </summary>
    Private bibid2_0 As String
    ''' <summary>
    ''' Service client created with the form and used only on parallel sites; every call except
    ''' AddIndexAsync waits for its answer.
    ''' </summary>
    Private dorlavex3service As New walaiclm3service.ServiceSoapClient()
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Leaves the form empty; a caller must still call one of the getForm overloads before showing
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads everything at construction time, so the form is ready to show when this returns.
    ''' </summary>
    Public Sub New(ByVal bibid As String, ByVal itemid As String, ByVal mode As OpenMode)
        InitializeComponent()
        Me.getForm(bibid, itemid, mode)
    End Sub
#End Region

#Region " Public member "
    ''' <summary>
    ''' Finds the bib id through getBibIDFromItem; on a query error that returns "", and the other
    ''' overload runs with an empty bib id.
    ''' </summary>
    Public Overloads Function getForm(ByVal itemid As String, ByVal mode As OpenMode) As Windows.Forms.Form Implements ItfItem.getForm
        Return getForm(getBibIDFromItem(itemid), itemid, mode)
    End Function

    ''' <summary>
    ''' Order matters: bibid2_0 must be known before loadForm and loadHeader, which choose the
    ''' service or the local tables by it, and loadForm must bind the lists before loadItem selects
    ''' values in them. Returns the form itself so the caller can show it.
    ''' </summary>
    Public Overloads Function getForm(ByVal bibid As String, ByVal itemid As String, ByVal mode As OpenMode) As Windows.Forms.Form Implements ItfItem.getForm
        _bibid = bibid
        _itemid = itemid
        _mode = mode
        ' Locking runs before any data is loaded; loading only sets values, so the locked state
        ' stays.
        If _mode = OpenMode.View_Only Then showViewMode()
        ' The linked bib id is looked up once here and reused by every later step; the Set Default
        ' button is hidden because defaults are not offered on a parallel site.
        If Parameters.getParamBool("isParallelSite") Then
            bibid2_0 = getBibID2_0(bibid)
            btnSetDefault.Visible = False
        End If

        ' loadHistory takes the item id parameter directly rather than _itemid; both hold the same
        ' value at this point.
        loadForm()
        loadHeader(_bibid)
        loadItem()
        loadHistory(itemid)

        ' getItemStaffNote returns "" when the item has no note or no row, so a new item opens
        ' without the message box.
        Dim staffNote = getItemStaffNote(itemid)
        If staffNote <> "" Then MessageBox.Show(staffNote, "ข้อมูลถึงเจ้าหน้าที่", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Return Me
    End Function
#End Region

#Region " Private member - Control data "
    ''' <summary>
    ''' Fills the three-row header grid (bib id, title, author) from the linked bib through the
    ''' service when one exists, otherwise from lib_bibinfo. Any failure or empty result returns
    ''' before the grid is cleared, leaving it as it was.
    ''' </summary>
    Private Sub loadHeader(ByVal bibid As String)
        Dim db As DbExecute = New DbExecute
        Dim dt As DataTable

        ' A parallel site with no linked bib yet falls through to the local query below, so the
        ' header still shows title and author.
        If Parameters.getParamBool("isParallelSite") AndAlso bibid2_0 <> "" Then

            dt = dorlavex3service.GetBibBasicInfo(bibid2_0)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "2") + vbNewLine + "ไม่พบข้อมูล", _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

        Else

            strSQL = "select bibid, title, author, mattypeid from lib_bibinfo where bibid=:BibID "
            dt = db.GetRows(strSQL, New SQLParam(":BibID", bibid))
            If dt Is Nothing Then
                Dim errMsg As String = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbNewLine + errMsg, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If

        End If

        ' Guards both branches: an empty result, or a null table whose error text was empty,
        ' returns here.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
        dgvHeader.Rows.Clear()
        With dt.Rows(0)
            ' On a parallel site without a link the Bib ID cell is left blank, though title and
            ' author come from the local row.
            If Parameters.getParamBool("isParallelSite") AndAlso bibid2_0 = "" Then
                dgvHeader.Rows.Add("Bib ID", "")
            Else
                dgvHeader.Rows.Add("Bib ID", .Item("bibid").ToString)
            End If
            dgvHeader.Rows.Add(getMessage("ชื่อเรื่อง"), .Item("title").ToString)
            dgvHeader.Rows.Add(getMessage("ชื่อผู้แต่ง"), .Item("author").ToString)

            ' Only a new item is preset: a bib whose mattypeid is "2" gets "Journal" as its
            ' starting call number text; existing items keep the stored call number set later by
            ' loadItem.
            If _mode = OpenMode.Insert Then
                If .Item("mattypeid").ToString = "2" Then
                    cmbCallNo.Text = "Journal"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Binds the five lookup combos to fresh query tables and fills the call-number list. Any query
    ''' error shows a coded message and returns at once, leaving the lists after it unbound.
    ''' </summary>
    Private Sub loadForm()
        Dim db As DbExecute = New DbExecute
        Dim dtItemClass As DataTable

        '++ Item class
        strSQL = "select itemclassid, itemclassname from lib_itemclass order by lower(itemclassname)"
        ' A null table with empty error text is not treated as a failure; the combo is then bound
        ' to Nothing.
        dtItemClass = db.GetRows(strSQL)
        If dtItemClass Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "1") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' DisplayMember and ValueMember are set before DataSource so the binding uses these
        ' columns as soon as it is made.
        cmbItemClass.DisplayMember = "itemclassname"
        cmbItemClass.ValueMember = "itemclassid"
        cmbItemClass.DataSource = dtItemClass

        Dim dtLocation As DataTable
        '++ Location
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"
        dtLocation = db.GetRows(strSQL)
        If dtLocation Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "2") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        cmbLocation.DisplayMember = "locationname"
        cmbLocation.ValueMember = "locationid"
        cmbLocation.DataSource = dtLocation

        ' Same query as the location list, but loaded into a separate table: two combos bound to
        ' one DataTable would share a position, and choosing a location would move the current
        ' location too.
        Dim dtCurLocate As DataTable
        '++ Current locator
        strSQL = "select locationid, locationinitial||' - '||locationnamethai locationname from lib_location order by lower(locationinitial||' - '||locationnamethai)"
        dtCurLocate = db.GetRows(strSQL)
        If dtCurLocate Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "3") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        cmbCurLocate.DisplayMember = "locationname"
        cmbCurLocate.ValueMember = "locationid"
        cmbCurLocate.DataSource = dtCurLocate


        Dim dtStatus As DataTable
        '++ Item status
        strSQL = "select itemstatusid, itemstatusname from lib_itemstatus order by lower(itemstatusname)"
        dtStatus = db.GetRows(strSQL)
        If dtStatus Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "5") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        cmbItemStatus.DisplayMember = "itemstatusname"
        cmbItemStatus.ValueMember = "itemstatusid"
        cmbItemStatus.DataSource = dtStatus

        ' Item status and item source are bound here, but the collection combo is not; it is
        ' filled by loadCollection whenever the location selection changes.
        Dim dtSource As DataTable
        '++ Item source
        strSQL = "select itemsourceid, description from lib_itemsource order by lower(description)"
        dtSource = db.GetRows(strSQL)
        If dtSource Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "6") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        cmbItemSource.DisplayMember = "description"
        cmbItemSource.ValueMember = "itemsourceid"
        cmbItemSource.DataSource = dtSource

        '++ load call number
        Dim dtCallno As DataTable
        ' Call numbers come from the linked bib on a parallel site, else from lib_icallnumber for
        ' this bib, sorted by their normalised sort key.
        If Parameters.getParamBool("isParallelSite") AndAlso bibid2_0 <> "" Then

            dtCallno = dorlavex3service.GetCallNoByBib(bibid2_0)
            If dtCallno Is Nothing Then Return

        Else

            strSQL = "select callnum from lib_icallnumber where bibid=:BibID order by lower(callnumsort)"
            dtCallno = db.GetRows(strSQL, New SQLParam(":BibID", _bibid))
            If dtCallno Is Nothing Then
                Dim errMsg As String = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 2, "7") + vbNewLine + errMsg, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If

        End If

        ' The list is rebuilt as plain strings, not bound, so loadItem can insert the item's own
        ' call number at the top when it is not among the bib's.
        Me.cmbCallNo.Items.Clear()
        Me.cmbCallNo.Items.AddRange(dtCallno.AsEnumerable().Select(Function(r) r("callnum").ToString).ToArray)
    End Sub

    ''' <summary>
    ''' Puts the stored item into the controls, or defaults when no row exists. On a non-parallel
    ''' site it also shows the last loan and the accompanying-link count.
    ''' </summary>
    Private Sub loadItem()
        Dim db As DbExecute = New DbExecute
        Dim errMsg As String = ""

        ' One row per item: the history join is collapsed by the group by, and lastupdate is the
        ' greatest dateact||timeact string, e.g. "20240105"||"101500" beats "20240104"||"235959".
        ' cirperiod is 0 when no per-item period row exists.
        strSQL = "select a.itemid, a.entrydate, max(b.dateact||b.timeact) lastupdate "
        strSQL &= ", nvl(c.cirperiod, 0) cirperiod, nvl(d.cirmaxdaycheckout, 0) cirmaxdaycheckout "
        strSQL &= ", a.barcode, a.accessionno, a.callno, a.unit, nvl(a.copy, '1') copy "
        strSQL &= ", nvl(a.price, '0') price, a.itemclassid, a.locationid, a.currentlocationid "
        strSQL &= ", a.collectionid, a.itemstatusid, a.itemsourceid, a.cirperiodflag "
        strSQL &= ", a.publicnote, a.staffnote, a.chkinalert, a.chkoutalert "
        strSQL &= "from lib_item a left join lib_itemhistory b on a.itemid=b.itemid "
        strSQL &= "left join lib_itemcirperiod c on a.itemid=c.itemid "
        strSQL &= "left join lib_itemclass d on a.itemclassid=d.itemclassid "
        strSQL &= "where a.itemid=:ItemID "
        strSQL &= "group by a.itemid, a.entrydate, c.cirperiod, d.cirmaxdaycheckout, a.cirperiodflag "
        strSQL &= ", a.barcode, a.accessionno, a.callno, a.unit, a.copy, a.price, a.itemclassid, a.locationid "
        strSQL &= ", a.currentlocationid, a.collectionid, a.itemstatusid, a.itemsourceid "
        strSQL &= ", a.publicnote, a.staffnote, a.chkinalert, a.chkoutalert "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":ItemID", _itemid))
        If dt Is Nothing Then
            errMsg = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' No row means a new item; each list takes the saved local default, and if that no longer
        ' matches any entry the first entry is taken instead.
        If dt.Rows.Count = 0 Then
            '++ This situation is add item from new bib.
            '++ Load a default data from setting and parameter.
            cmbItemClass.SelectedValue = LocalSettings.Default.CatDefaultItemclass
            ' Setting SelectedValue to a value absent from the list leaves it Nothing, which is
            ' what this check detects.
            If cmbItemClass.SelectedValue Is Nothing Then
                If cmbItemClass.Items.Count > 0 Then cmbItemClass.SelectedIndex = 0
            End If

            cmbLocation.SelectedValue = LocalSettings.Default.CatDefaultLocation
            ' The library's own location is the final fallback, converted to Decimal to match the
            ' type of the list's locationid values.
            If cmbLocation.SelectedValue Is Nothing Then cmbLocation.SelectedValue = CDec(Library.LibConfig.LocationID)

            cmbCurLocate.SelectedValue = LocalSettings.Default.CatDefaultCurrentLocation
            If cmbCurLocate.SelectedValue Is Nothing Then cmbCurLocate.SelectedValue = CDec(Library.LibConfig.LocationID)

            ' cmbLocation was set just above, and its SelectedIndexChanged handler reloads the
            ' collections for that location, so the collection default is looked up among that
            ' location's collections only.
            cmbCollection.SelectedValue = LocalSettings.Default.CatDefaultCollection
            If cmbCollection.SelectedValue Is Nothing Then
                If cmbCollection.Items.Count > 0 Then cmbCollection.SelectedIndex = 0
            End If

            cmbItemStatus.SelectedValue = LocalSettings.Default.CatDefaultItemStatus
            If cmbItemStatus.SelectedValue Is Nothing Then
                If cmbItemStatus.Items.Count > 0 Then cmbItemStatus.SelectedIndex = 0
            End If

            cmbItemSource.SelectedValue = LocalSettings.Default.CatDefaultItemSource
            If cmbItemSource.SelectedValue Is Nothing Then
                If cmbItemSource.Items.Count > 0 Then cmbItemSource.SelectedIndex = 0
            End If
        Else
            ' From here on the row's values override the defaults, with the same default and
            ' fallback chain for each empty foreign key.
            Dim drItem As DataRow = dt.Rows(0)

            ' On a parallel site the id, dates, loan period, alerts and notes are left empty, so
            ' saving sends the empty notes and alerts back.
            If Parameters.getParamBool("isParallelSite") = False Then
                txtItemID.Text = drItem.Item("itemid").ToString
                lblCreateDate.Text = DateTime.to_ShortDate(drItem.Item("entrydate").ToString)
                lblLastUpdate.Text = DateTime.to_ShortDate(drItem.Item("lastupdate").ToString)
                ' cirperiod and cirmaxdaycheckout are never null here because the query wraps them
                ' in nvl(…, 0).
                nudMaxItem.Value = drItem.Item("cirperiod")
                nudMaxPolicy.Value = drItem.Item("cirmaxdaycheckout")
                ' cirperiodflag "0" means loan period by item-class policy and "1" by the item
                ' itself; any other value leaves both buttons as they were.
                rdbByPolicy.Checked = (drItem.Item("cirperiodflag").ToString = "0")
                rdbByItem.Checked = (drItem.Item("cirperiodflag").ToString = "1")
                txtPublicNote.Text = drItem.Item("publicnote").ToString
                txtStaffNote.Text = drItem.Item("staffnote").ToString
                txtCiMessage.Text = drItem.Item("chkinalert").ToString
                txtCoMessage.Text = drItem.Item("chkoutalert").ToString
            End If

            txtBarcode.Text = drItem.Item("barcode").ToString
            txtAccess.Text = drItem.Item("accessionno").ToString
            txtVolume.Text = drItem.Item("unit").ToString
            ' copy and price also come through nvl, as '1' and '0', so the spinners always get a
            ' value.
            nudCopy.Value = drItem.Item("copy")
            nudPrice.Value = drItem.Item("price")

            ' Keeps a call number that is no longer in the bib's list selectable by adding it at
            ' the top.
            If cmbCallNo.Items.Contains(drItem.Item("callno").ToString) = False Then
                cmbCallNo.Items.Insert(0, drItem.Item("callno").ToString)
            End If
            cmbCallNo.Text = drItem.Item("callno").ToString

            ' The lists are selected by the row's own values, the NUMBER columns' Decimal: Mono's
            ' ComboBox compares SelectedValue with the list's values unconverted.
            If drItem.Item("itemclassid").ToString = "" Then
                cmbItemClass.SelectedValue = LocalSettings.Default.CatDefaultItemclass
                If cmbItemClass.SelectedValue Is Nothing Then
                    If cmbItemClass.Items.Count > 0 Then cmbItemClass.SelectedIndex = 0
                End If
            Else
                cmbItemClass.SelectedValue = drItem.Item("itemclassid")
            End If

            If drItem.Item("locationid").ToString = "" Then
                cmbLocation.SelectedValue = LocalSettings.Default.CatDefaultLocation
                If cmbLocation.SelectedValue Is Nothing Then cmbLocation.SelectedValue = CDec(Library.LibConfig.LocationID)
            Else
                cmbLocation.SelectedValue = drItem.Item("locationid")
            End If

            If drItem.Item("currentlocationid").ToString = "" Then
                cmbCurLocate.SelectedValue = LocalSettings.Default.CatDefaultCurrentLocation
                If cmbCurLocate.SelectedValue Is Nothing Then cmbCurLocate.SelectedValue = CDec(Library.LibConfig.LocationID)
            Else
                cmbCurLocate.SelectedValue = drItem.Item("currentlocationid")
            End If

            If drItem.Item("collectionid").ToString = "" Then
                cmbCollection.SelectedValue = LocalSettings.Default.CatDefaultCollection
                If cmbCollection.SelectedValue Is Nothing Then
                    If cmbCollection.Items.Count > 0 Then cmbCollection.SelectedIndex = 0
                End If
            Else
                cmbCollection.SelectedValue = drItem.Item("collectionid").ToString
            End If

            If drItem.Item("itemsourceid").ToString = "" Then
                cmbItemSource.SelectedValue = LocalSettings.Default.CatDefaultItemSource
                If cmbItemSource.SelectedValue Is Nothing Then
                    If cmbItemSource.Items.Count > 0 Then cmbItemSource.SelectedIndex = 0
                End If
            Else
                cmbItemSource.SelectedValue = drItem.Item("itemsourceid")
            End If


            ' Outside a parallel site the stored status is shown with the usual fallbacks.
            If Parameters.getParamBool("isParallelSite") = False Then
                If drItem.Item("itemstatusid").ToString = "" Then
                    cmbItemStatus.SelectedValue = LocalSettings.Default.CatDefaultItemStatus
                    If cmbItemStatus.SelectedValue Is Nothing Then
                        If cmbItemStatus.Items.Count > 0 Then cmbItemStatus.SelectedIndex = 0
                    End If
                Else
                    cmbItemStatus.SelectedValue = drItem.Item("itemstatusid")
                End If
            Else
                cmbItemStatus.SelectedValue = "181" '--> New book
                cmbItemStatus.Enabled = False
            End If

            ' Taken after all fallbacks, so an item saved with no status counts as having the
            ' default one.
            prevStatus = cmbItemStatus.SelectedValue

            ' Loan details and the link count use only local tables, so they are skipped on a
            ' parallel site.
            If Parameters.getParamBool("isParallelSite") = False Then

                ' Rows come newest loan first and only the first is shown. The borrower name is
                ' prefix plus first and last name, in Thai when a Thai first name exists,
                ' otherwise in English.
                strSQL = "select a.returndate, nvl(a.renew, 0) renew, a.duedate, a.checkoutdate, nvl(b.countcheckout, 0) countcheckout "
                strSQL &= ", decode(d.fnamethai, '', e.prefixabbnameeng, e.prefixabbnamethai)||nvl(d.fnamethai, d.fnameeng)||' '||nvl(d.lnamethai, d.lnameeng) username "
                strSQL &= "from lib_circulation a join lib_item b on a.itemid=b.itemid left join lib_ptuser c on a.userid=c.userid "
                strSQL &= "left join lib_ptmember d on c.memberid=d.memberid left join lib_prefix e on d.prefixid=e.prefixid "
                strSQL &= "where a.itemid=:ItemID "
                strSQL &= "group by a.itemid, a.returndate, a.renew, a.duedate, a.checkoutdate, a.cirid, b.countcheckout "
                strSQL &= ", d.fnamethai, d.fnameeng, d.lnamethai, d.lnameeng, e.prefixabbnameeng, e.prefixabbnamethai "
                strSQL &= "having a.cirid=max(cirid) order by a.cirid desc"
                Dim dtCir As DataTable = db.GetRows(strSQL, New SQLParam(":ItemID", _itemid))
                If dtCir Is Nothing Then
                    errMsg = db.GetError
                    If errMsg <> "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "2") + vbNewLine + errMsg, _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End If
                End If

                ' An item that was never lent has no rows and keeps the labels' design-time text.
                If dtCir.Rows.Count > 0 Then
                    With dtCir.Rows(0)
                        lblLastOut.Text = DateTime.to_ShortDate(.Item("checkoutdate").ToString)
                        lblLastDue.Text = DateTime.to_ShortDate(.Item("duedate").ToString)
                        lblMember.Text = .Item("username").ToString
                        lblLastIn.Text = DateTime.to_ShortDate(.Item("returndate").ToString)
                        lblRenew.Text = .Item("renew").ToString
                        lblSumCir.Text = .Item("countcheckout").ToString
                    End With
                End If

                ' Counts the stored links only; links picked in the dialog but not yet saved are
                ' not reflected until the form is reopened.
                strSQL = "select count(itemidlinkto) from lib_accompanying where itemid=:ItemID "
                Dim totAccess As Integer = db.ExecuteScalar(strSQL, New SQLParam(":ItemID", _itemid))
                errMsg = db.GetError
                If errMsg <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 3, "1") + vbNewLine + errMsg, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If

                ' "#,##0" groups thousands, so a count of 1250 shows as "1,250".
                btnAccLink.Text = String.Format("วัสดุประกอบ ({0})", totAccess.ToString("#,##0"))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the history grid newest first, numbering rows from 1 in display order. Officers
    ''' without a member record show their officer id instead of a name.
    ''' </summary>
    Private Sub loadHistory(ByVal itemid As String)
        Dim db As DbExecute = New DbExecute
        Dim strSQL As String = ""

        strSQL = "select a.dateact, a.timeact, b.catactdesc, nvl(d.fnamethai||' '||d.lnamethai, a.officerid) username "
        strSQL &= "from lib_cataction b join lib_itemhistory a on a.catactid=b.catactid "
        strSQL &= "left join lib_ptofficer c on a.officerid=c.officerid "
        strSQL &= "left join lib_ptmember d on c.memberid=d.memberid "
        strSQL &= "where a.itemid=:ItemID order by a.dateact desc, a.timeact desc "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":ItemID", itemid))
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "1") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        Dim dateact, timeact As String
        dgvBibHistory.Rows.Clear()

        ' Date and time are formatted separately and joined with a space into one column.
        For i As Integer = 0 To dt.Rows.Count - 1
            dateact = DateTime.to_ShortDate(dt.Rows(i).Item("dateact").ToString)
            timeact = DateTime.to_LongTime(dt.Rows(i).Item("timeact").ToString)

            Me.dgvBibHistory.Rows.Add(i + 1, _
                                      dt.Rows(i).Item("catactdesc").ToString, _
                                      dt.Rows(i).Item("username").ToString, _
                                      dateact + " " + timeact)
        Next
    End Sub

    ''' <summary>
    ''' Puts the form into view-only state before any data loads. Text boxes and spinners become
    ''' read-only rather than disabled so their values stay selectable and readable; other controls
    ''' in TableLayoutPanel4 are disabled.
    ''' </summary>
    Private Sub showViewMode()
        Me.TableLayoutPanel1.Enabled = False
        Me.TableLayoutPanel5.Enabled = False

        For Each ctr As Windows.Forms.Control In TableLayoutPanel4.Controls
            If TypeOf (ctr) Is TextBox Then
                CType(ctr, TextBox).ReadOnly = True
            ElseIf TypeOf (ctr) Is NumericUpDown Then
                CType(ctr, NumericUpDown).ReadOnly = True
            Else
                ctr.Enabled = False
            End If
        Next

        ' Only text boxes are locked in this panel; other controls here stay usable.
        For Each ctr As Windows.Forms.Control In TableLayoutPanel3.Controls
            If TypeOf (ctr) Is TextBox Then
                CType(ctr, TextBox).ReadOnly = True
            End If
        Next
    End Sub
#End Region

#Region " Private member - Contron action "
    ''' <summary>
    ''' FrmAccompany gets the same mode, so it can show links without allowing changes in view mode.
    ''' Its OK result is ignored in view mode, leaving accomList and accomTaken untouched.
    ''' </summary>
    Private Sub btnAccLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccLink.Click
        Dim frmAccom = New FrmAccompany(_itemid, _mode)
        If frmAccom.ShowDialog = Windows.Forms.DialogResult.OK Then
            If _mode <> OpenMode.View_Only Then
                accomList = frmAccom.getAccompanyList
                accomTaken = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies every value into an ItemPart on the form's thread, so saveItem, which runs inside
    ''' Loading, reads this snapshot rather than the controls. Success sets DialogResult to OK,
    ''' which closes a modal form.
    ''' </summary>
    Private Sub btnSuccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccess.Click

        If _mode = OpenMode.View_Only Then
            Me.Close()
            Return
        End If

        ' In view mode nothing is saved and the form just closes.
        Dim p As New walaiclm3service.ItemPart()

        p.txtBarcode = txtBarcode.Text.Trim
        p.txtAccess = txtAccess.Text.Trim
        p.cmbCallNo = cmbCallNo.Text.Trim
        p.txtVolume = txtVolume.Text.Trim
        p.nudCopy = Me.nudCopy.Value
        ' CStr turns a Decimal list value into text, e.g. 12D becomes "12".
        p.cmbItemClass = CStr(cmbItemClass.SelectedValue)
        p.cmbCollection = CStr(cmbCollection.SelectedValue)
        p.cmbLocation = CStr(cmbLocation.SelectedValue)
        p.cmbCurLocate = CStr(cmbCurLocate.SelectedValue)
        p.cmbItemStatus = CStr(cmbItemStatus.SelectedValue)
        p.nudPrice = Me.nudPrice.Value
        p.cmbItemSource = CStr(cmbItemSource.SelectedValue)
        p.txtPublicNote = txtPublicNote.Text.Trim
        p.txtStaffNote = txtStaffNote.Text.Trim
        p.txtCiMessage = txtCiMessage.Text.Trim
        p.txtCoMessage = txtCoMessage.Text.Trim
        p.rdbByPolicy = rdbByPolicy.Checked
        p.nudMaxItem = Me.nudMaxItem.Value
        p.txtEventNote = txtEventNote.Text.Trim

        ' Leaving status "2" is refused in Edit mode while the item has a loan with no return
        ' date, e.g. one open loan gives a count of 1 and the save stops here. Insert mode skips
        ' the check.
        If prevStatus = "2" AndAlso prevStatus <> CStr(cmbItemStatus.SelectedValue) Then
            If _mode = OpenMode.Edit Then
                If hasCirculation() Then
                    MessageBox.Show("ไม่สามารถเปลี่ยนสถานะทรัพยากรได้ เนื่องจากมีรายการยืม", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
        End If

        ' Loading.Show runs saveItem with p as its only argument; its result is read as a Boolean,
        ' and only True shows the saved message.
        Dim result = Loading.Show(AddressOf saveItem, "Save Item ...", p)
        If CBool(result) = True Then
            MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Enter only warns about a duplicate; saveItem repeats the check and blocks the save.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If isExistBarcode(_itemid, txtBarcode.Text) = True Then
                MessageBox.Show(getMessage("รหัสบาร์โค้ดซ้ำ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the policy period shown in step with the chosen class; the event also fires while
    ''' loadForm and loadItem set the list, when SelectedValue may still be Nothing.
    ''' </summary>
    Private Sub cmbItemClass_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItemClass.SelectedValueChanged
        If cmbItemClass.SelectedValue Is Nothing Then Return
        nudMaxPolicy.Value = getMaxPeriod(cmbItemClass.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Convert.ToString gives "" for a list with no selection. The stored values are read back by
    ''' loadItem, which falls back when a value matches no entry.
    ''' </summary>
    Private Sub btnSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefault.Click
        LocalSettings.Default.CatDefaultItemclass = Convert.ToString(cmbItemClass.SelectedValue)
        LocalSettings.Default.CatDefaultLocation = Convert.ToString(cmbLocation.SelectedValue)
        LocalSettings.Default.CatDefaultCurrentLocation = Convert.ToString(cmbCurLocate.SelectedValue)
        LocalSettings.Default.CatDefaultCollection = Convert.ToString(cmbCollection.SelectedValue)
        LocalSettings.Default.CatDefaultItemStatus = Convert.ToString(cmbItemStatus.SelectedValue)
        LocalSettings.Default.CatDefaultItemSource = Convert.ToString(cmbItemSource.SelectedValue)
        LocalSettings.Default.Save()
    End Sub

    ' ---- Dialog Close event ----
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing without setting DialogResult leaves the result Cancel for a modal caller.
        Me.Close()
    End Sub
#End Region

#Region " Private member - Action menthod"
    ''' <summary>
    ''' Counts other active items (controlstatus '1') with this barcode. A non-empty itemid excludes
    ''' the item itself, so editing i00000042 without changing its barcode gives 0 and False. A
    ''' parallel site asks the service instead.
    ''' </summary>
    Private Function isExistBarcode(ByVal itemid As String, ByVal barcode As String) As Boolean
        Dim db As DbExecute = New DbExecute
        Dim result As Boolean = True

        If Parameters.getParamBool("isParallelSite") Then
            result = dorlavex3service.ExistBarcode(barcode)
        Else
            strSQL = "select count(barcode) from lib_item where barcode=:Barcode and controlstatus='1' "
            ' The ItemID parameter is added only when the clause using it is, so the parameter
            ' list always matches the placeholders.
            If itemid <> "" Then strSQL &= "and itemid<>:ItemID "

            Dim params As New List(Of SQLParam)
            params.Add(New SQLParam(":Barcode", barcode))
            If itemid <> "" Then params.Add(New SQLParam(":ItemID", itemid))

            result = (db.ExecuteScalar(strSQL, params.ToArray) > 0)
            Dim errMsg As String = db.GetError
            ' A failed query shows the error and reports a duplicate, so a failed check also stops
            ' saveItem.
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 4, "1") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return True
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the class's policy loan days, 0 when the column is null, and also 0 after showing an
    ''' error.
    ''' </summary>
    Private Function getMaxPeriod(ByVal itemclassid As String) As Integer
        Dim db As DbExecute = New DbExecute
        strSQL = "select nvl(cirmaxdaycheckout, 0) from lib_itemclass where itemclassid=:ItemClass "
        Dim maxPeriod As Integer = db.GetResult(strSQL, New SQLParam(":ItemClass", itemclassid))
        Dim strError As String = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 5, "1") + vbNewLine + strError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 0
        End If

        Return maxPeriod
    End Function

    ''' <summary>
    ''' Runs inside Loading and must set e.Result on every path; False tells btnSuccess_Click the
    ''' save failed. Steps: check the barcode, build sort keys, link or create the bib on a parallel
    ''' site, write the item and its rows in one Oracle transaction with the remote AddItem before
    ''' the commit, then history and index after it.
    ''' </summary>
    Private Sub saveItem(ByVal sender As Object, ByVal e As LoadingEventArgs)
        Dim p As walaiclm3service.ItemPart = e.Arguments(0)
        ' Passed unchanged to the remote AddItem call.
        Dim dorlavex2id As String = Parameters.getParam("registtag")
        Dim db As DbExecute = New DbExecute

        '++ Check barcode
        e.Window.Message = "Check the barcode ..."
        ' Both checks are repeated here because the Enter check in txtBarcode_KeyDown only warns
        ' and can be skipped.
        ' The messages are shown on the form's thread (Mono's WinForms fails when Loading's worker
        ' thread opens a window).
        If p.txtBarcode = "" Then
            Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "1") + vbNewLine + getMessage("โปรดระบุบาร์โค๊ด"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)))
            e.Result = False
            Return
        ElseIf isExistBarcode(_itemid, p.txtBarcode) = True Then
            Me.Invoke(New MethodInvoker(Sub() MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "2") + vbNewLine + getMessage("รหัสบาร์โค้ดซ้ำ"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)))
            e.Result = False
            Return
        End If


        '++ Normalized a callonumber
        e.Window.Progress = 10
        e.Window.Message = "Rebuild a call number ..."
        Dim re_callno As String = ""
        Dim re_unit As String = ""
        Dim re_copy As String = ""

        ' The first character chooses the scheme: a digit, as in "823.914", takes normalizedDC,
        ' anything else, as in "PL4209", takes NormalLC. An empty call number also goes through
        ' NormalLC.
        Dim cn As String = p.cmbCallNo
        If cn.Length > 0 Then
            If IsNumeric(cn.First) Then
                re_callno = CallNo.normalizedDC(cn)
            Else
                re_callno = NewCallNoSort.CallNoLC.NormalLC(cn, False).format
            End If
        Else
            re_callno = NewCallNoSort.CallNoLC.NormalLC(cn, False).format
        End If

        ' Unit and copy get their own sort keys, stored in unitsort and copysort beside
        ' callnosort.
        re_unit = NewCallNoSort.CallNoLC.NormalUnit(p.txtVolume, False)
        re_copy = NewCallNoSort.CallNoLC.NormalCopy(p.nudCopy.ToString, False)


        '++ Parallel site
        e.Window.Progress = 20
        e.Window.Message = "Create a new bib record in 2.0 ..."
        ' A new bib on the linked side is created only when inserting an item on a parallel site
        ' and no link exists yet; an existing link is reused.
        If Parameters.getParamBool("isParallelSite") AndAlso _mode = OpenMode.Insert Then

            If bibid2_0 = "" Then

                Try
                    e.Window.Message = "Get a bib record ..."
                    Dim dtBib As DataTable = getBibRecord(_bibid)
                    ' The whole local record (leader plus fields from getBibRecord) goes to
                    ' CreateBib with the user and library location; an empty returned id counts as
                    ' failure.
                    bibid2_0 = dorlavex3service.CreateBib(dtBib.DataSet, Users.UserName, Library.LibConfig.LocationID)

                    If bibid2_0 = "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "5") + vbNewLine + "ไม่สามารถบันทึกระเบียนบรรณานุกรม 2.0 ได้", _
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        e.Result = False
                        Return
                    Else
                        ' The link row is written before indexing and through its own DbExecute,
                        ' so it is stored apart from the item transaction below.
                        saveLinkBib()
                        dorlavex3service.AddIndexAsync(True, bibid2_0, dtBib.DataSet)
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "6") + vbNewLine + "ไม่สามารถบันทึกระเบียนบรรณานุกรม 2.0 ได้", _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Result = False
                    Return
                End Try

            End If

        End If

        e.Window.Progress = 50
        ' OpenConn failing skips all writes and reports the connection error in the Else branch.
        If db.OpenConn Then
            Dim oraCmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
            ' Every write up to the commit shares this transaction, so any exception or a failed
            ' remote AddItem rolls back the item, period, links and note together.
            Dim oraTrans As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction()
            oraCmd.Transaction = oraTrans
            Try
                e.Window.Message = "Update the item ..."

                '------------- part item ---------------
                If _mode = OpenMode.Insert Then
                    strSQL = "insert into lib_item(itemid, barcode, accessionno, bibid, CallNo, unit, copy, itemclassid, collectionid "
                    strSQL &= ", locationid, currentlocationid, itemstatusid, price, itemsourceid, countcheckout "
                    strSQL &= ", publicnote, staffnote, chkinalert, chkoutalert, cirperiodflag, inventflag, callnosort, unitsort, copysort) "
                    ' The new id is the highest existing one plus 1, padded to 8 digits: max
                    ' 'i00000041' gives 41+1, to_char yields ' 00000042', trim removes the sign
                    ' space, result 'i00000042'. An empty table gives 'i00000001' through the nvl
                    ' default.
                    strSQL &= "values((Select 'i'||trim(to_char(to_number(substr(nvl(max(itemid), 'i00000000'), 2))+1, '00000000')) from lib_item) "
                    strSQL &= ", :Barcode, :AccessNo, :BibID, :CallNo, :Unit, :Copy, :ItemClass, :Collection "
                    strSQL &= ", :Location, :CurLocate, :Status, :Price, :Source, :CheckOut "
                    strSQL &= ", :PubNote, :StaffNote, :InMessage, :OutMessage, :CirFlag, :InvFlag, :CallNoSort, :UnitSort, :CopySort) "
                    strSQL &= "returning itemid into :ItemID"
                    oraCmd.CommandText = strSQL
                    oraCmd.Parameters.Clear()

                    oraCmd.Parameters.Add(":Barcode", p.txtBarcode)
                    oraCmd.Parameters.Add(":AccessNo", p.txtAccess)
                    oraCmd.Parameters.Add(":BibID", _bibid)
                    oraCmd.Parameters.Add(":CallNo", p.cmbCallNo)
                    oraCmd.Parameters.Add(":Unit", p.txtVolume)
                    oraCmd.Parameters.Add(":Copy", p.nudCopy)
                    oraCmd.Parameters.Add(":ItemClass", p.cmbItemClass)
                    oraCmd.Parameters.Add(":Collection", p.cmbCollection)
                    oraCmd.Parameters.Add(":Location", p.cmbLocation)
                    oraCmd.Parameters.Add(":CurLocate", p.cmbCurLocate)
                    oraCmd.Parameters.Add(":Status", p.cmbItemStatus)
                    oraCmd.Parameters.Add(":Price", p.nudPrice)
                    oraCmd.Parameters.Add(":Source", p.cmbItemSource)
                    oraCmd.Parameters.Add(":CheckOut", "0")
                    oraCmd.Parameters.Add(":PubNote", p.txtPublicNote)
                    oraCmd.Parameters.Add(":StaffNote", p.txtStaffNote)
                    oraCmd.Parameters.Add(":InMessage", p.txtCiMessage)
                    oraCmd.Parameters.Add(":OutMessage", p.txtCoMessage)
                    oraCmd.Parameters.Add(":CirFlag", If(p.rdbByPolicy, "0", "1"))
                    oraCmd.Parameters.Add(":InvFlag", "1")
                    oraCmd.Parameters.Add(":CallNoSort", re_callno)
                    oraCmd.Parameters.Add(":UnitSort", re_unit)
                    oraCmd.Parameters.Add(":CopySort", re_copy)
                    ' Varchar2 of size 9 fits 'i' plus eight digits; the value comes back through
                    ' the returning clause.
                    oraCmd.Parameters.Add(":ItemID", Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 9).Direction = ParameterDirection.ReturnValue
                    oraCmd.ExecuteNonQuery()
                    ' From here on _itemid is the new id, so the period, link, history and index
                    ' steps refer to the inserted row.
                    _itemid = oraCmd.Parameters(":ItemID").Value.ToString
                Else
                    strSQL = "update lib_item set barcode=:Barcode, accessionno=:AccessNo, callno=:CallNo, unit=:Unit, copy=:Copy "
                    strSQL &= ", itemclassid=:ItemClass, collectionid=:Collection, locationid=:Location, currentlocationid=:CurLocate "
                    strSQL &= ", itemstatusid=:Status, price=:Price, itemsourceid=:Source, publicnote=:PubNote, staffnote=:StaffNote "
                    strSQL &= ", chkinalert=:InMessage, chkoutalert=:OutMessage, cirperiodflag=:CirFlag, callnosort=:CallNoSort "
                    strSQL &= ", unitsort=:UnitSort, copysort=:CopySort "
                    strSQL &= "where itemid=:ItemID "
                    oraCmd.CommandText = strSQL
                    oraCmd.Parameters.Clear()

                    oraCmd.Parameters.Add(":Barcode", p.txtBarcode)
                    oraCmd.Parameters.Add(":AccessNo", p.txtAccess)
                    oraCmd.Parameters.Add(":CallNo", p.cmbCallNo)
                    oraCmd.Parameters.Add(":Unit", p.txtVolume)
                    oraCmd.Parameters.Add(":Copy", p.nudCopy)
                    oraCmd.Parameters.Add(":ItemClass", p.cmbItemClass)
                    oraCmd.Parameters.Add(":Collection", p.cmbCollection)
                    oraCmd.Parameters.Add(":Location", p.cmbLocation)
                    oraCmd.Parameters.Add(":CurLocate", p.cmbCurLocate)
                    ' Once the item has a linked bib, the status is forced to 181 whatever the
                    ' list shows.
                    oraCmd.Parameters.Add(":Status", If(bibid2_0 = "", p.cmbItemStatus, "181")) '--> 181:New book
                    oraCmd.Parameters.Add(":Price", p.nudPrice)
                    oraCmd.Parameters.Add(":Source", p.cmbItemSource)
                    oraCmd.Parameters.Add(":PubNote", p.txtPublicNote)
                    oraCmd.Parameters.Add(":StaffNote", p.txtStaffNote)
                    oraCmd.Parameters.Add(":InMessage", p.txtCiMessage)
                    oraCmd.Parameters.Add(":OutMessage", p.txtCoMessage)
                    oraCmd.Parameters.Add(":CirFlag", If(p.rdbByPolicy, "0", "1"))
                    oraCmd.Parameters.Add(":CallNoSort", re_callno)
                    oraCmd.Parameters.Add(":UnitSort", re_unit)
                    oraCmd.Parameters.Add(":CopySort", re_copy)
                    oraCmd.Parameters.Add(":ItemID", _itemid)
                    oraCmd.ExecuteNonQuery()
                End If

                '------------- part item period ------------------
                strSQL = "delete lib_itemcirperiod where itemid=:ItemID "
                oraCmd.CommandText = strSQL
                oraCmd.CommandType = CommandType.Text
                oraCmd.Parameters.Clear()
                oraCmd.Parameters.Add(":ItemID", _itemid)
                oraCmd.ExecuteNonQuery()

                ' The row is always deleted first and recreated only for a per-item period, so
                ' choosing the policy leaves no row and loadItem then reads cirperiod as 0.
                If rdbByItem.Checked Then
                    strSQL = "insert into lib_itemcirperiod(itemid, cirperiod) values(:ItemID, :Period)"
                    oraCmd.CommandText = strSQL
                    oraCmd.CommandType = CommandType.Text
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":ItemID", _itemid)
                    oraCmd.Parameters.Add(":Period", p.nudMaxItem)
                    oraCmd.ExecuteNonQuery()
                End If

                '------------- part access ------------------
                If accomTaken Then
                    strSQL = "delete lib_accompanying where itemid=:ItemID "
                    oraCmd.CommandText = strSQL
                    oraCmd.CommandType = CommandType.Text
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":ItemID", _itemid)
                    oraCmd.ExecuteNonQuery()
                End If

                ' When the dialog was never used accomList is still empty and no row is written;
                ' otherwise one row per linked item id, in list order.
                If accomList.Count > 0 Then
                    Dim itemidLinkto As String

                    For Each itemidLinkto In accomList
                        strSQL = "insert into lib_accompanying(itemid, itemidlinkto) values(:ItemID, :LinkID)"
                        oraCmd.CommandText = strSQL
                        oraCmd.Parameters.Clear()
                        oraCmd.Parameters.Add(":ItemID", _itemid)
                        oraCmd.Parameters.Add(":LinkID", itemidLinkto)
                        oraCmd.ExecuteNonQuery()
                    Next
                End If

                '------------- part note ------------------
                If p.txtEventNote <> "" Then
                    ' ChrW(31) and ChrW(30) are the MARC subfield delimiter and field terminator,
                    ' giving one subfield $a that holds the accession number.
                    Dim sub518 As String = ChrW(31) & "a" & p.txtAccess & ChrW(30)
                    '++ Check primary 518
                    strSQL = "select count(*) from lib_bibdirdf where bibid=:BibID and tagid=:TagID and to_char(subfield)=:Subfield "
                    oraCmd.CommandText = strSQL
                    oraCmd.CommandType = CommandType.Text
                    oraCmd.Parameters.Clear()
                    oraCmd.Parameters.Add(":BibID", _bibid)
                    oraCmd.Parameters.Add(":TagID", "518")
                    oraCmd.Parameters.Add(":Subfield", sub518)
                    ' The match compares the whole subfield text, so a bib gets this 518 field
                    ' once per accession number.
                    Dim isExist518 As Boolean = CInt(oraCmd.ExecuteScalar()) > 0

                    If Not isExist518 Then
                        strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                        ' linenumber continues after the bib's highest one, 1 for a bib with no
                        ' fields; :TBibID repeats the bib id for the subquery.
                        strSQL &= "values(:BibID, (select nvl(max(linenumber), 0)+1 from lib_bibdirdf where bibid=:TBibID), :TagID, :Ind1, :Ind2, :DATA) "
                        oraCmd.CommandText = strSQL
                        oraCmd.CommandType = CommandType.Text
                        oraCmd.Parameters.Clear()
                        oraCmd.Parameters.Add(":BibID", _bibid)
                        oraCmd.Parameters.Add(":TBibID", _bibid)
                        oraCmd.Parameters.Add(":TagID", "518")
                        oraCmd.Parameters.Add(":Ind1", " ")
                        oraCmd.Parameters.Add(":Ind2", " ")
                        oraCmd.Parameters.Add(":DATA", Oracle.ManagedDataAccess.Client.OracleDbType.Clob, sub518, ParameterDirection.Input)
                        oraCmd.ExecuteNonQuery()
                    End If

                End If


                '------------- save item 2.0 -------------
                e.Window.Progress = 75
                e.Window.Message = "Add a new item in 2.0 ..."
                ' The remote item is sent before the commit, so a refusal from the service rolls
                ' back every local change made above.
                If bibid2_0 <> "" Then
                    If dorlavex3service.AddItem(bibid2_0, Users.UserName, dorlavex2id, p, accomList.ToArray) = False Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "7") + vbNewLine + "ไม่สามารถบันทึกรายการทรัพยากร 2.0 ได้", _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        oraTrans.Rollback()
                        db.CloseConn()
                        e.Result = False
                        Return
                    End If
                End If

                e.Window.Progress = 90
                oraTrans.Commit()
                ' After the commit, the item history and index below run outside the transaction
                ' and are reached only when the commit went through.
                db.CloseConn()

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "4") + vbNewLine + ex.Message, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                oraTrans.Rollback()
                db.CloseConn()
                e.Result = False
                Return
            End Try

            '++ save item history
            saveItemHistory(_itemid, If(_mode = OpenMode.Insert, ItemMode.Add, ItemMode.Edit))

            ' UpdateIndex works on the bib, not the item, so the bib's index reflects the saved
            ' call number and barcode.
            e.Window.Message = "Save a index ..."
            UpdateIndex(_bibid)
            e.Window.Progress = 100
        Else
            ' Reached only when the connection could not be opened; nothing was written locally,
            ' though on a parallel site a new linked bib may already exist.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 6, "3") + vbNewLine + db.GetError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Result = False
            Return
        End If

        e.Window.Message = "Save completed"
        ' Only this path reports success to btnSuccess_Click.
        e.Result = True
    End Sub

    ''' <summary>
    ''' Looks up the linked bib id for a local bib; a query error shows a message and returns "",
    ''' which callers treat as no link.
    ''' </summary>
    Private Function getBibID2_0(ByVal bibid As String) As String
        Dim db As DbExecute = New DbExecute
        strSQL = "select bibid from lib_acqlinkbibid where mybibid=:BibID"
        Dim result As String = db.GetResult(strSQL, New SQLParam(":BibID", bibid))
        Dim strError As String = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 7, "1") + vbNewLine + strError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If

        Return result
    End Function

    ''' <summary>
    ''' Joins the bib's fields with its leader row, tagged 'ldr' with empty indicators, into one
    ''' table for CreateBib. decode maps 'ldr' to '000' so the leader sorts first: '000' &lt; '001'
    ''' &lt; '245'.
    ''' </summary>
    Private Function getBibRecord(ByVal bibib As String) As DataTable
        Dim db As DbExecute = New DbExecute
        Dim dt As DataTable

        strSQL = "select * from ( "
        strSQL &= "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:TBibID "
        strSQL &= "union all "
        strSQL &= "select 'ldr', '', '', to_clob(leader) from lib_bibleader where bibid=:LBibID "
        strSQL &= ") order by decode(tagid, 'ldr', '000', tagid)"
        ' Two parameter names are used because the bib id appears in both halves of the union.
        dt = db.GetRows(strSQL, New SQLParam(":TBibID", bibib), New SQLParam(":LBibID", bibib))
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 8, "1") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Records the new link from _bibid to bibid2_0 with newbibflag "0" and the server date as
    ''' yyyyMMdd, e.g. "20240105". A failure shows a message but does not stop saveItem.
    ''' </summary>
    Private Sub saveLinkBib()
        Dim today As String = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim db As DbExecute = New DbExecute

        strSQL = "insert into lib_acqlinkbibid(mybibid, bibid, newbibflag, createdate) "
        strSQL &= "values(:BibID, :LinkID, :NewFlag, :CreateDate)"
        Dim params() As SQLParam = {New SQLParam(":BibID", _bibid), _
                                    New SQLParam(":LinkID", bibid2_0), _
                                    New SQLParam(":NewFlag", "0"), _
                                    New SQLParam(":CreateDate", today)}
        db.Execute(strSQL, params)
        Dim strError As String = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 9, "1") + vbNewLine + strError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Resolves the owning bib for an item; a query error shows a message and returns "".
    ''' </summary>
    Private Function getBibIDFromItem(ByVal itemid As String) As String
        Dim db As DbExecute = New DbExecute
        strSQL = "select bibid from lib_item where itemid=:ItemID "
        Dim result As String = db.GetResult(strSQL, New SQLParam(":ItemID", itemid))
        Dim strError As String = db.GetError
        If strError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 10, "1") + vbNewLine + strError, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns "itemid note", e.g. "i00000042 Fragile", or "" when the item has no row or an empty
    ''' staff note.
    ''' </summary>
    Public Function getItemStaffNote(ByVal itemid As String) As String
        Dim result As String = ""
        Dim db As DbExecute = New DbExecute
        strSQL = "select itemid, staffnote from lib_item where itemid=:itemid "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":itemid", itemid))
        If dt Is Nothing Then
            Dim strError As String = db.GetError
            If strError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 11, "1") + vbNewLine + strError, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return result
            End If
        End If

        If dt.Rows.Count > 0 AndAlso dt.Rows(0).Item("staffnote").ToString <> "" Then
            result = dt.Rows(0).Item("itemid").ToString & " " & dt.Rows(0).Item("staffnote").ToString
        End If

        Return result
    End Function

    ''' <summary>
    ''' Binds the collection list to the collections tied to a location through lib_colocation, so
    ''' the list changes whenever the location does.
    ''' </summary>
    Private Sub loadCollection(ByVal locationid As String)
        strSQL = "select a.collectionid, collectionname from lib_collection a, lib_colocation b "
        strSQL += "where a.collectionid=b.collectionid and locationid=:locationid order by lower(collectionname)"
        Dim db As DbExecute = New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":locationid", locationid))

        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 12, "4") + vbNewLine + errMsg, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        cmbCollection.DisplayMember = "collectionname"
        cmbCollection.ValueMember = "collectionid"
        cmbCollection.DataSource = dt
    End Sub

    ''' <summary>
    ''' Counts loans of this item with no return date; any count above 0 means it is still out.
    ''' </summary>
    Private Function hasCirculation() As Boolean
        strSQL = "select count(*) from lib_circulation where itemid=:itemid and returndate is null "
        Dim db As DbExecute = New DbExecute
        Dim total As Integer = db.ExecuteScalar(strSQL, New SQLParam(":itemid", _itemid))

        Return total > 0
    End Function
#End Region

#Region " Private member ต   event "
    ''' <summary>
    ''' Header cells can enter edit mode, but the editor is made read-only so the values cannot be
    ''' changed; the cast expects a text box column.
    ''' </summary>
    Private Sub dgvHeader_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvHeader.EditingControlShowing
        CType(e.Control, DataGridViewTextBoxEditingControl).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Runs whenever the location changes, including while loadForm binds the list and loadItem
    ''' selects a location, so the collection list always belongs to the shown location.
    ''' </summary>
    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        loadCollection(cmbLocation.SelectedValue)
    End Sub
#End Region

End Class
