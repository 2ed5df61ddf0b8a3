' Lists vendors (bookshops) whose acquisition items wait at process status 331, one page at a
' time, and lets the officer turn one vendor's items into a single order or cancel them. Selecting
' a vendor row sets _BOOKSHOP and loads its items into ResourceDT and dgvResource, which also
' fills txtTotal. Creating or cancelling first calls Select_ACQITEMIDList, which turns the shown
' items into ACQITEMAPVLIST and the comma-joined ItemIDList. Insert_PODoc and Cancel_CreatePODoc
' then use those lists in one Oracle transaction each, and the vendor list is queried and paged
' again afterwards. The flow only works in that order: vendor selection, then item list, then
' database write.
Imports BelsaVik.Database
Public Class UcOrderBookFair
    ''' <summary>
    ''' Error boxes show a code of the form 06.formID.n.1, so each method can be told apart by its
    ''' n.
    ''' </summary>
    Dim formID As Integer = GlobalVar._UcOrderBookFair
    ''' <summary>
    ''' Holds one row per vendor (vdid, VDNAME, quantity), filled by Query_PODoc and paged by
    ''' Load_PODOC.
    ''' </summary>
    Dim PODOCDT As New DataTable
    Dim objBF As New BookFair
    Dim objPolicy As New Policy
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPo As New PO
    Dim pageRow As Integer
    Dim pageCount As Integer
    Dim rowCount As Integer
    Dim pageNo As Integer
    ''' <summary>
    ''' Status passed to every BookFair query here, and the status the vendor list returns to after
    ''' a cancel.
    ''' </summary>
    Dim status As Integer = 331
    ''' <summary>
    ''' One SQL buffer shared by every method, so each method builds its statement just before it
    ''' executes it.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Items of the selected vendor from Load_Resource; Select_ACQITEMIDList looks rows up here by
    ''' acqbibid.
    ''' </summary>
    Dim ResourceDT As New DataTable
    Dim List As ArrayList
    Dim ACQITEMAPVLIST As ArrayList
    ''' <summary>
    ''' Comma-joined acqitemid values spliced into the IN clauses of both database methods, for
    ''' example "101,102".
    ''' </summary>
    Dim ItemIDList As String = ""
    Dim objDoc As New AcqDocumentClass
#Region "Public Varial"
    ''' <summary>
    ''' vdid of the vendor row last selected in dgvPO; used for the item query, the order's VDID and
    ''' the items' vdid.
    ''' </summary>
    Dim _BOOKSHOP As String = ""
    ''' <summary>
    ''' ORDERID read back by Insert_PODoc and used afterwards by btnCreatePO_Click to show and
    ''' update the order.
    ''' </summary>
    Dim _ORDERID As String = ""
#End Region
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cmbListNum.SelectedIndex = 0
        ' The combos must be bound before Query_PODoc, because that query reads their
        ' SelectedValue.
        Load_Bookshop()
        Load_location()

        Call Query_PODoc(status)
        Call Load_PODOC(0)
    End Sub
    Private Sub Load_Bookshop()
        Try
            Dim dtBookshop As New DataTable
            ' Whether or not vendors come back, an extra row with vdid 9999 and a localized label
            ' is appended and selected, so the combo always has a value.
            dtBookshop = objBF.QueryAcqitemBybookshopnGroup(status, "", "vd", "")
            Dim row As DataRow

            If dtBookshop.Rows.Count > 0 Then
                row = dtBookshop.NewRow()
                row("vdid") = "9999"
                row("VDNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtBookshop.Rows.Add(row)
                cmbBookshop.DataSource = dtBookshop
                cmbBookshop.DisplayMember = dtBookshop.Columns("VDNAME").ToString
                cmbBookshop.ValueMember = dtBookshop.Columns("vdid").ToString
                SelectValue(cmbBookshop, "9999")
            Else
                row = dtBookshop.NewRow()
                row("vdid") = "9999"
                row("VDNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtBookshop.Rows.Add(row)
                cmbBookshop.DataSource = dtBookshop
                cmbBookshop.DisplayMember = dtBookshop.Columns("VDNAME").ToString
                cmbBookshop.ValueMember = dtBookshop.Columns("vdid").ToString
                SelectValue(cmbBookshop, "9999")
            End If
        Catch ex As Exception
            ' Shows error code 06.formID.1.1 with the exception text; the combo stays unbound.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Load_location()
        Try
            Dim db As New DbExecute
            Dim dtLocation As New DataTable
            ' The location list comes from SQL built by Policy; the combo is bound only when it
            ' returns rows.
            strSQL = objPolicy.Location
            dtLocation = db.GetRows(strSQL)
            If dtLocation.Rows.Count > 0 Then
                Dim row = dtLocation.NewRow()
                row("LOCATIONID") = "9999"
                row("LOCATIONNAME") = BelsaVik.MessageLanguage.getMessage(Me.GetType, "[ทั้งหมด]")
                dtLocation.Rows.Add(row)
                cmblocation.DataSource = dtLocation
                cmblocation.DisplayMember = dtLocation.Columns("LOCATIONNAME").ToString
                cmblocation.ValueMember = dtLocation.Columns("LOCATIONID").ToString
                ' Preselects the location linked to the logged-in officer instead of the appended
                ' 9999 row.
                SelectValue(cmblocation, objClass.GetOfficerLocation(BelsaVik.Member.Users.UserID))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Builds ACQITEMAPVLIST and ItemIDList from every row in dgvResource, not only checked rows,
    ''' so the whole vendor list is ordered or cancelled.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()
        Dim dtitem As New DataTable
        List = New ArrayList
        ACQITEMAPVLIST = New ArrayList
        For Each Row As DataGridViewRow In dgvResource.Rows
            List.Add(Row.Cells("Colacqbibid").Value.ToString)
        Next

        ' An empty item grid leaves List empty, and both button handlers test List.Count to warn
        ' the user.
        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            ItemIDList = ""
            ' Hashtable of acqitemid values already added, so an item returned for two bib records
            ' is listed only once.
            Dim Dic As New Hashtable
            For Each obj As String In List
                Dim cond As String = "acqbibid" & " = " & obj.ToString & ""
                Dim result As DataRow() = ResourceDT.Select(cond)
                ' For each bib record, fetches its item rows for the current status and the
                ' selected vendor _BOOKSHOP.
                dtitem = objBF.QueryItemnBibPO(status, _BOOKSHOP, result(0).Item("acqbibid").ToString)
                For j As Integer = 0 To dtitem.Rows.Count - 1
                    Dim acqitmeid As String = dtitem.Rows(j).Item("acqitemid").ToString
                    If Dic.ContainsKey(acqitmeid) Then
                        Continue For
                    Else
                        ACQITEMAPVLIST.Add(acqitmeid)
                        Dic.Add(acqitmeid, acqitmeid)

                    End If
                Next
            Next

            For Each obj As String In ACQITEMAPVLIST
                ItemIDList &= obj.ToString & ","
            Next
            ' Drops the trailing comma: items 101, 102 and 101 give "101,102," and then "101,102".
            ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
        End If
    End Sub
    ''' <summary>
    ''' Writes the order header, moves the items to the order and links them, all in one
    ''' transaction. Returns True only after commit; if the connection does not open, nothing is
    ''' written and the function returns False.
    ''' </summary>
    Private Function Insert_PODoc() As Boolean
        Dim ResultDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ResultTime As String = objClass.GetServerTime()
        Dim Username As String = BelsaVik.Member.Users.UserID
        ' The generated id is used both as ORDERID and as ORDERNUMBER of the new order.
        Dim PODOCID As String = objPo.GenPODOCID()
        Dim db As New DbExecute
        With db
            Dim cn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(cn) Then
                Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim objTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                Comm.Transaction = objTran
                Try
                    strSQL = "insert into lib_acqorder(ORDERID,ORDERNUMBER,ORDERDATE,"
                    strSQL &= "ORDERTIME,TOTALMONEY,PRINTFALG,SENDMAILFLAG,OFFICERID,VDID,ISBOOKFAIR)"
                    strSQL &= " values("
                    strSQL &= "" & PODOCID & ""
                    strSQL &= ",'" & PODOCID & "'"
                    strSQL &= ",'" & ResultDate & "'"
                    strSQL &= ",'" & ResultTime & "'"
                    ' txtTotal holds a formatted amount such as "1,250.00"; removing the commas
                    ' gives the number 1250.00 for the SQL.
                    strSQL &= "," & Replace(txtTotal.Text, ",", "")
                    strSQL &= ",0"
                    strSQL &= ",0"
                    strSQL &= "," & Username
                    strSQL &= ", " & _BOOKSHOP
                    ' Both flags start at 0 and ISBOOKFAIR is 1; btnCreatePO_Click later reads the
                    ' print flag back.
                    strSQL &= ",1)"
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()

                    strSQL = "update lib_acqitem set"
                    ' Moves the items to PROCESSID 332 with itemstatus 13, so they no longer
                    ' appear under status 331.
                    strSQL &= " PROCESSID=332"
                    strSQL &= ",itemstatus=13"
                    ' The copies are ordered from the shop: the order document reads the vendor of an ordered
                    ' copy from vdid.
                    strSQL &= ",vdid=" & _BOOKSHOP
                    strSQL &= " where acqitemid in (" & ItemIDList & ")"
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()
                    ' Gets the same command, so this status update joins the open transaction and
                    ' is rolled back with the rest.
                    objResource.UpdateAcqItemStatusWithComm(ItemIDList, 13, Comm)


                    strSQL = "select ORDERID from lib_acqorder where ORDERID=:porderid"
                    Comm.CommandText = strSQL
                    ' The parameter is cleared straight after the reader opens, so the link
                    ' inserts below run without it.
                    Comm.Parameters.Add("porderid", PODOCID)
                    Dim oDR As Oracle.ManagedDataAccess.Client.OracleDataReader = Comm.ExecuteReader
                    Comm.Parameters.Clear()
                    If oDR.HasRows Then
                        oDR.Read()
                        _ORDERID = CType(oDR("ORDERID"), Object).ToString
                    End If
                    oDR.Close()
                    ' One LIB_ACQORDERITEM row per deduplicated item links it to the order just
                    ' read back.
                    For Each obj As String In ACQITEMAPVLIST
                        strSQL = "insert into LIB_ACQORDERITEM(ORDERID,ACQITEMID)"
                        strSQL &= " values("
                        strSQL &= "" & _ORDERID & ""
                        strSQL &= "," & obj.ToString
                        strSQL &= ")"
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                    Next
                    objTran.Commit()
                    db.CloseConn(cn)
                    Return True
                Catch ex As Exception
                    ' Any failing step undoes the header, the item updates and the links together;
                    ' the message code is 06.formID.4.1.
                    objTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(cn)
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Fills PODOCDT with the vendors filtered by the current bookshop and location combo values,
    ''' and puts the vendor count in the group box title.
    ''' </summary>
    Private Sub Query_PODoc(ByVal status As Integer, Optional ByVal vdid As String = "9999", Optional ByVal type As String = "vd", Optional ByVal location As String = "9999")
        Try
            PODOCDT = objBF.QueryAcqitemBybookshopnGroup(status, cmbBookshop.SelectedValue.ToString, "vd", cmblocation.SelectedValue.ToString)
            ' A null or empty result sets rowCount to 0, which Load_PODOC uses to clear both
            ' grids.
            If PODOCDT Is Nothing OrElse PODOCDT.Rows.Count = 0 Then
                rowCount = 0
                grbAPV.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการรอจัดทำใบสั่งซื้อตามร้านค้า ({0})", rowCount)
            Else
                rowCount = PODOCDT.Rows.Count
                grbAPV.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการรอจัดทำใบสั่งซื้อตามร้านค้า ({0})", rowCount)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Shows page number page (0-based) of PODOCDT, with cmbListNum's value as rows per page, and
    ''' enables the paging controls.
    ''' </summary>
    Private Sub Load_PODOC(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            ' With 23 vendors and 10 rows per page, 23/10 = 2.3 rounds up to 3 pages.
            pageCount = Math.Ceiling(rowCount / pageRow)
            If PODOCDT Is Nothing OrElse PODOCDT.Rows.Count = 0 Then
                ' With no vendors, the item grid is cleared too, because no vendor remains
                ' selected.
                dgvPO.Rows.Clear()
                dgvResource.Rows.Clear()
                Exit Sub
            Else
                ' Clearing and refilling dgvPO raises SelectionChanged, which reloads the items of
                ' the new current vendor.
                dgvPO.Rows.Clear()
                With PODOCDT
                    ' A full page fits when its last index is below rowCount: page 0 of 23 rows
                    ' covers 0..9; page 2 gives 29, which is not below 23, so rows 20..22 are
                    ' shown.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then
                        For i As Integer = pageRow * pageNo To pageRow * (pageNo + 1) - 1
                            ' Columns are check box, 1-based running number, vdid, quantity and
                            ' vendor name; the vdid cell is read back as Colbookshopid.
                            dgvPO.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("vdid").ToString, .Rows(i).Item("quantity").ToString, .Rows(i).Item("VDNAME").ToString)
                        Next
                    Else
                        For i As Integer = pageRow * pageNo To rowCount - 1
                            dgvPO.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("vdid").ToString, .Rows(i).Item("quantity").ToString, .Rows(i).Item("VDNAME").ToString)
                        Next
                    End If

                End With
            End If
            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                ' txtPage shows the page 1-based and can only be edited when there is more than
                ' one page.
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If
            ' Next and Last stay enabled while rows remain after this page: with 23 rows and 10
            ' per page, page 1 gives 20 < 23, page 2 gives 30.
            If pageRow * (pageNo + 1) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Fills dgvResource and ResourceDT with the items of one vendor and puts their total net
    ''' amount in txtTotal.
    ''' </summary>
    Private Sub Load_Resource(ByVal status As Integer, ByVal vdid As String)
        Try
            Dim total As Double = 0
            Dim iCount As Integer = 0
            ResourceDT = objBF.QueryAcqitemBybookshopnGroup(status, vdid, "", "")
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then
                iCount = 0
                grbResource.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรในใบสั่งซื้อ ({0})", iCount)
                dgvResource.Rows.Clear()
                Exit Sub
            Else
                dgvResource.Rows.Clear()
                iCount = ResourceDT.Rows.Count
                grbResource.Text = BelsaVik.MessageLanguage.getMessage(Me.GetType, "รายการทรัพยากรในใบสั่งซื้อ ({0})", iCount)
                With ResourceDT
                    For i As Integer = 0 To iCount - 1
                        ' Blank price and discount become 0, and a blank netprice takes the price,
                        ' so the CDbl conversions below get numbers.
                        If .Rows(i).Item("price").ToString = "" Then
                            .Rows(i).Item("price") = "0"
                        End If
                        If .Rows(i).Item("netprice").ToString = "" Then
                            .Rows(i).Item("netprice") = .Rows(i).Item("price")
                        End If
                        If .Rows(i).Item("discount").ToString = "" Then
                            .Rows(i).Item("discount") = "0"
                        End If
                        dgvResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i).Item("acqbibid").ToString, .Rows(i).Item("itemTitle").ToString _
                                               , .Rows(i).Item("isbn").ToString, .Rows(i).Item("vdname").ToString _
                                                , .Rows(i).Item("year").ToString, .Rows(i).Item("edition").ToString, CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00") _
                                                , CDbl(.Rows(i).Item("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i).Item("netprice").ToString).ToString("#,##0.00") _
                                                            , .Rows(i).Item("quantity").ToString, (CInt(.Rows(i).Item("quantity").ToString) * CDbl(.Rows(i).Item("netprice").ToString)).ToString("#,##0.00"))
                        ' The line amount is formatted to two decimals and parsed again before
                        ' adding: 2 × 150.50 and 1 × 99.00 add up to 400.00, shown as "400.00".
                        total += CDbl((CInt(.Rows(i).Item("quantity").ToString) * CDbl(.Rows(i).Item("netprice").ToString)).ToString("#,##0.00"))
                    Next
                End With
                txtTotal.Text = total.ToString("#,##0.00")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Only the current row matters here, not the check box; the Disposing test skips loading while
    ''' the control is being disposed.
    ''' </summary>
    Private Sub dgvPO_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPO.SelectionChanged
        If dgvPO.CurrentRow Is Nothing OrElse Disposing Then
            Exit Sub
        End If
        _BOOKSHOP = dgvPO.CurrentRow.Cells("Colbookshopid").Value.ToString
        Call Load_Resource(status, _BOOKSHOP)
    End Sub

    ''' <summary>
    ''' Clears every check box first, so the current row always ends up checked and at most one
    ''' vendor row is checked.
    ''' </summary>
    Private Sub dgvPO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPO.Click
        If dgvPO.RowCount > 0 Then
            For i As Integer = 0 To dgvPO.RowCount - 1
                dgvPO.Rows(i).Cells("ColCheck").Value = False
            Next
            If CBool(dgvPO.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvPO.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvPO.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Orders all items of the selected vendor, then shows the order document and updates statuses
    ''' once it is closed with OK.
    ''' </summary>
    Private Sub btnCreatePO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreatePO.Click
        Call Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องการจัดทำใบสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            Dim result As DialogResult = MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยันยันการจัดทำใบสั่งซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Dim insert As Boolean = Insert_PODoc()
                If insert = True Then
                    Try
                        Dim db As New DbExecute
                        ' Insert_PODoc sets the print flag to 0, so a new order normally takes the
                        ' branch that records the print status.
                        strSQL = "select printfalg from lib_acqorder"
                        strSQL &= " where ORDERID=" & _ORDERID
                        Dim result_solr As String = db.GetResult(strSQL)
                        If result_solr <> "1" Then
                            'แสดงรายงาน PO
                            Me.Cursor = Cursors.WaitCursor
                            Dim dt As New DataTable

                            ' The English document layout is used only when the culture setting is
                            ' "en"; any other value gets the Thai one.
                            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                dt = objDoc.GetDocument("orderbookfair", "po-EN", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDoc.GetDocument("orderbookfair", "po-TH", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.orderbookfair)
                            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                ' These updates run on separate db.Execute calls after the commit,
                                ' so the order stays saved even if they fail.
                                strSQL = "update lib_acqorder set PRINTFALG=" & frm._PrintStatus & ""
                                strSQL &= " where ORDERID=" & _ORDERID
                                db.Execute(strSQL)

                                Dim podetail As New DataTable
                                strSQL = "select acqitemid from lib_acqorderitem where ORDERID=" & _ORDERID & ""
                                podetail = db.GetRows(strSQL)
                                If podetail.Rows.Count > 0 Then
                                    For i As Integer = 0 To podetail.Rows.Count - 1
                                        ' Each linked item moves to PROCESSID 601 with ITEMSTATUS
                                        ' 13 once the document dialog is closed with OK.
                                        strSQL = " update lib_acqitem set PROCESSID=601 ,ITEMSTATUS=13"
                                        strSQL &= " where acqitemid = " & podetail.Rows(i).Item("acqitemid").ToString
                                        db.Execute(strSQL)
                                    Next
                                End If

                                Call Query_PODoc(status)
                                ' Reloads the same page after the vendor list has been queried
                                ' again.
                                Call Load_PODOC(pageNo)
                            End If
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            'แสดงรายงาน PO
                            Me.Cursor = Cursors.WaitCursor
                            Dim dt As New DataTable

                            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                                dt = objDoc.GetDocument("orderbookfair", "po-EN", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                            Else
                                dt = objDoc.GetDocument("orderbookfair", "po-TH", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                            End If
                            Dim frm As New FrmShowDocument(dt, FrmShowDocument.Doc.orderbookfair)
                            ' Closing the dialog with anything other than OK leaves the grids as
                            ' they were.
                            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Call Query_PODoc(status)
                                Call Load_PODOC(pageNo)
                            End If
                            Me.Cursor = Cursors.Default

                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        If pnCondition.Visible = False Then
            pnCondition.Visible = True
        Else
            pnCondition.Visible = False
        End If
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        Call Query_PODoc(status)
        Call Load_PODOC(0)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Runs the same query as a refresh, since Query_PODoc reads the filter values straight
        ' from the combos.
        Call Query_PODoc(status, cmbBookshop.SelectedValue.ToString, "vd", cmblocation.SelectedValue.ToString)
        Call Load_PODOC(0)
    End Sub

    Private Sub cmbListNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListNum.SelectedIndexChanged
        ' Exits while the grid is empty; this also covers the event raised by the constructor
        ' before any data is loaded.
        If dgvPO.RowCount = 0 Then
            Exit Sub
        End If
        pageNo = 0
        Call Query_PODoc(status)
        Call Load_PODOC(pageNo)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        pageNo = 0
        Call Load_PODOC(pageNo)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Needs no range check because Load_PODOC disables Prev on page 0; Next and Last are
        ' guarded the same way.
        pageNo -= 1
        Call Load_PODOC(pageNo)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_PODOC(pageNo)
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        pageNo = pageCount - 1
        Call Load_PODOC(pageNo)
    End Sub

    Private Sub txtPage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtPage.Text = "" Then Exit Sub
                Cursor = Cursors.WaitCursor
                ' The typed number is 1-based; Math.Max keeps 0 or a blank-like value from giving
                ' a negative page.
                Load_PODOC(Math.Max(CInt(txtPage.Text) - 1, 0))
                Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub txtPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Lets through control characters (codes 0-31), digits 48-57 and 127; any other key, such
        ' as "a" (97), is dropped.
        Dim ch As Integer = Asc(e.KeyChar)
        Select Case ch
            Case 0 To 31 'Allow Keys
            Case 48 To 57 'Numeric
            Case 127 'Delete
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub lblSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' ImageIndex 1 is shown while the second panel is collapsed and 0 while it is open.
            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                lblSplit.ImageIndex = 1
            Else
                SplitContainer1.Panel2Collapsed = False
                lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same item selection as creating an order, then cancels those items and requeries
    ''' the vendor list at status 331.
    ''' </summary>
    Private Sub btnCancelCreatePO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelCreatePO.Click
        Call Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "เลือกรายการที่ต้องการยกเลิกการจัดทำใบสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            Dim result As DialogResult = MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ยืนยันการยกเลิกการจัดทำใบสั่งซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Dim canceled As Boolean = Cancel_CreatePODoc()
                If canceled = True Then
                    'กลับเข้าสถานะรอกงานอนุมัติ
                    Call Query_PODoc(331)
                    Call Load_PODOC(pageNo)
                    MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In one transaction, sets all listed items to PROCESSID 2 and, for each item, writes a budget
    ''' transaction and adds its net price back to the budget balance. Returns True only after
    ''' commit.
    ''' </summary>
    Private Function Cancel_CreatePODoc() As Boolean
        Dim ResultDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ResultTime As String = objClass.GetServerTime()
        Dim Username As String = BelsaVik.Member.Users.UserID
        Dim PODOCID As String = objPo.GenPODOCID()
        Dim OFFICERID As String = ""
        Dim INVOICEUNIVERSITY As Integer = 0
        Dim db As New DbExecute
        With db
            Dim cn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(cn) Then
                Dim Comm As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand
                Dim objTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction
                Comm.Transaction = objTran
                Try
                    strSQL = "update lib_acqitem set"
                    strSQL &= " PROCESSID=2"
                    strSQL &= " where acqitemid in (" & ItemIDList & ")"
                    Comm.CommandText = strSQL
                    Comm.ExecuteNonQuery()
                    Dim oDR As Oracle.ManagedDataAccess.Client.OracleDataReader
                    Dim netprice As Double = 0.0
                    For Each obj As String In ACQITEMAPVLIST
                        strSQL = "select i.netprice from lib_acqitem i"
                        strSQL &= " where i.acqitemid=" & obj.ToString
                        Comm.CommandText = strSQL
                        oDR = Comm.ExecuteReader
                        If oDR.HasRows Then
                            oDR.Read()
                            ' If an item has no row, netprice keeps its value from the previous
                            ' item (0 for the first).
                            netprice = CDbl(CType(oDR("netprice"), Object).ToString)
                        End If
                        oDR.Close()

                        'ข้อมูลของงบประมาณ
                        strSQL = "select i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance "
                        strSQL &= " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                        strSQL &= " where i.acqitemid = " & obj.ToString
                        strSQL &= " and i.upid = uc.upid"
                        strSQL &= " and uc.budgetid = b.budgetid"
                        strSQL &= " and uc.unitid = u.unitid"
                        strSQL &= " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance"
                        Dim dtupid As New DataTable
                        Dim adp As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, db.Conn)
                        adp.Fill(dtupid)
                        ' Transaction SQL is built by Policy from the item, unit, budget, net
                        ' price, code "15", an empty officer id and a localized note, and is given
                        ' the open command.
                        strSQL = objPolicy.INSERT_TRANSACTION(obj.ToString, dtupid.Rows(0).Item("unitid").ToString, dtupid.Rows(0).Item("budgetid").ToString, netprice, "15", OFFICERID, "ยกเลิกการสั่งซื้อ", Comm, dtupid.Rows(0).Item("upid").ToString, False)
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()

                        ' "plus" adds netprice back to the balance of the item's upid: a 250.00
                        ' item adds 250.00.
                        strSQL = objPolicy.UpdateBalance(dtupid.Rows(0).Item("upid").ToString, netprice, "plus", Comm)
                        Comm.CommandText = strSQL
                        Comm.ExecuteNonQuery()
                    Next
                    objTran.Commit()
                    db.CloseConn(cn)
                    Return True
                Catch ex As Exception
                    ' A missing budget row makes Rows(0) throw, which rolls back the status change
                    ' and every balance update made so far.
                    objTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    db.CloseConn(cn)
                End Try
            End If
        End With
    End Function
End Class
