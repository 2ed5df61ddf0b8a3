' Lists vendors whose acquisition items wait at status 304 for a purchase order, pages that list,
' and turns one vendor's items into a single order record inside an Oracle transaction. Refresh
' fills the location and vendor filters, then Query_PODoc loads PODOCDT and rowCount, and
' Load_PODOC copies one page of it into dgvPO. Selecting a vendor row sets _VDID, and
' Load_Resource fills ResourceDT, dgvResource and the total. Creating an order needs
' Select_ACQITEMIDList first, because Insert_PODoc reads ItemIDList and ACQITEMAPVList;
' Insert_PODoc sets _ORDERID, which the print step and the order-item updates then use.
Imports BelsaVik
Imports BelsaVik.LocalSettings
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Dates
Imports BelsaVik.FileDirectory
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types


Public Class UcPOCreateDoc
    ''' <summary>
    ''' Becomes the second part of every error code shown by this control, as in "06.{formID}.3.1",
    ''' where the third part tells which method failed.
    ''' </summary>
    Dim formID As Integer = GlobalVar._UcPOCreateDoc
    Dim strSQL As String = ""
    Dim objQuotation As New Quotation
    Dim objClass As New AcqClass
    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objDoc As New AcqDocumentClass
    Dim objPo As New PO
    ''' <summary>
    ''' Vendor rows from the last Query_PODoc; Load_PODOC pages this table and never queries itself.
    ''' </summary>
    Dim PODOCDT As New DataTable
    ''' <summary>
    ''' Items of the vendor in _VDID from the last Load_Resource, with blank prices already filled
    ''' in; Select_ACQITEMIDList looks up acqbibid values here.
    ''' </summary>
    Dim ResourceDT As New DataTable
    ''' <summary>
    ''' Paging state: pageRow is the page size from cmbListNum, pageCount the number of pages,
    ''' rowCount the rows in PODOCDT and pageNo the zero-based page shown.
    ''' </summary>
    Private pageRow As Integer
    Private pageCount As Integer
    Private rowCount As Integer
    Private pageNo As Integer
    ''' <summary>
    ''' List holds each displayed title's acqbibid once. ACQITEMAPVList holds one acqitemid per
    ''' entry, and ItemIDList is the same ids joined by commas for the IN clauses.
    ''' </summary>
    Private List As New ArrayList
    Private ItemIDList As String = ""
    ''' <summary>
    ''' Vendor id of the current dgvPO row, set on selection change and read by the item load, the
    ''' id collection, the order insert, the sort and the cancel dialog.
    ''' </summary>
    Private _VDID As String = ""
    ''' <summary>
    ''' Id of the order last written or found; the print step and the later lib_acqorder and
    ''' lib_acqitem updates are keyed on it.
    ''' </summary>
    Private _ORDERID As String = ""
    Dim ACQITEMAPVList As New ArrayList
    ''' <summary>
    ''' Sort order passed to the item query in Load_Resource; only tsbSort changes it.
    ''' </summary>
    Dim _order As acqSort = acqSort.Defaultvalue

    Sub New()
        InitializeComponent()
        ' The page size must be chosen before Refresh, since Load_PODOC divides by it; the
        ' SelectedIndexChanged handler this raises returns early because dgvPO is still empty.
        cmbListNum.SelectedIndex = 0
        Refresh()
    End Sub

    Public Overrides Sub Refresh()
        ' The filters are bound first because Query_PODoc filters on the current values of
        ' cmbPubSearch and cmblocation.
        Load_location()
        Load_VendorSearch()

        Query_PODoc(304, "9999", "vd", objClass.GetOfficerLocation(Users.UserID))
        Load_PODOC(0)

    End Sub
    ''' <summary>
    ''' Binds the vendor filter to vendors with status-304 items, using empty vendor and location
    ''' filters so every such vendor is offered.
    ''' </summary>
    Private Sub Load_VendorSearch()

        Try

            Dim dt As New DataTable
            dt = objPo.QueryAcqitemByVDIDnGroup(304, "", "vd", "", acqSort.Defaultvalue)

            If dt.Rows.Count > 0 Then

                'add [all] row
                Dim dr As DataRow

                ' A "9999" row stands for all vendors; with an empty result the combo holds only
                ' this row, so SelectedValue is never empty.
                dr = dt.NewRow()
                dr("vdid") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)

                Me.cmbPubSearch.DataSource = dt
                Me.cmbPubSearch.DisplayMember = dt.Columns("VDNAME").ToString()
                Me.cmbPubSearch.ValueMember = dt.Columns("vdid").ToString()
                SelectValue(Me.cmbPubSearch, "9999")


            Else

                Dim dr As DataRow
                dr = dt.NewRow()
                dr("vdid") = "9999"
                dr("VDNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)

                Me.cmbPubSearch.DataSource = dt
                Me.cmbPubSearch.DisplayMember = dt.Columns("VDNAME").ToString()
                Me.cmbPubSearch.ValueMember = dt.Columns("vdid").ToString()
                SelectValue(Me.cmbPubSearch, "9999")

            End If

        Catch ex As Exception
            ' Failures are shown as a warning with code 06.formID.1.1 and the exception text, and
            ' the combo keeps whatever binding it had.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub
    ''' <summary>
    ''' Binds the location filter from the policy location query and preselects the location of the
    ''' signed-in officer.
    ''' </summary>
    Private Sub Load_location()
        Try
            Dim db As New DbExecute
            Dim dt As New DataTable
            strSQL = objPolicy.Location()
            dt = db.GetRows(strSQL)
            ' With no location rows nothing is bound and no "9999" row is added.
            If dt.Rows.Count > 0 Then

                ' เพิ่ม แถวสำหรับ ข้อมูลที่ไม่่ได้ระบุ
                Dim dr As DataRow
                dr = dt.NewRow
                dr("LOCATIONID") = "9999"
                dr("LOCATIONNAME") = MessageLanguage.getMessage(Me.GetType(), "[ทั้งหมด]")
                dt.Rows.Add(dr)

                cmblocation.DataSource = dt
                cmblocation.DisplayMember = dt.Columns("LOCATIONNAME").ToString()
                cmblocation.ValueMember = dt.Columns("LOCATIONID").ToString()
                SelectValue(cmblocation, objClass.GetOfficerLocation(Member.Users.UserID))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub
    ''' <summary>
    ''' Loads the vendors that have items at the given status into PODOCDT, filtered by the vendor
    ''' and location combos, and sets rowCount and the group caption.
    ''' </summary>
    Private Sub Query_PODoc(ByVal status As Integer, Optional ByVal vdid As String = "9999", Optional ByVal type As String = "vd", Optional ByVal location As String = "9999")
        Try

            PODOCDT = objPo.QueryAcqitemByVDIDnGroup(status, cmbPubSearch.SelectedValue.ToString, "vd", cmblocation.SelectedValue.ToString, acqSort.Defaultvalue)
            ' A Nothing result is treated like an empty one, so rowCount is 0 and Load_PODOC
            ' clears both grids.
            If PODOCDT Is Nothing OrElse PODOCDT.Rows.Count = 0 Then

                rowCount = 0
                Me.grbAPV.Text = MessageLanguage.getMessage(Me.GetType(), "รายการรอจัดทำใบสั่งซื้อตามตัวแทนจำหน่าย ({0})", rowCount)
            Else

                rowCount = PODOCDT.Rows.Count
                Me.grbAPV.Text = MessageLanguage.getMessage(Me.GetType(), "รายการรอจัดทำใบสั่งซื้อตามตัวแทนจำหน่าย ({0})", rowCount)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub
    ''' <summary>
    ''' Copies one page of PODOCDT into dgvPO and sets the page label, page box and navigation
    ''' buttons from pageNo, pageRow and rowCount.
    ''' </summary>
    Private Sub Load_PODOC(ByVal page As Integer)
        Try
            pageNo = page
            pageRow = CInt(cmbListNum.SelectedItem)
            ' The / operator divides as Double, so Ceiling rounds up: 45 rows at 20 per page give
            ' Ceiling(2.25) = 3 pages; with no rows pageCount is 0 and the label reads "/0".
            pageCount = Math.Ceiling(rowCount / pageRow)
            If PODOCDT Is Nothing OrElse PODOCDT.Rows.Count = 0 Then
                dgvPO.Rows.Clear()
                ' The item grid is cleared too, so it never keeps the items of a vendor that is no
                ' longer listed.
                dgvResource.Rows.Clear()
            Else

                dgvPO.Rows.Clear()
                With PODOCDT
                    ' Full pages take the first loop: page 0 of 45 rows at 20 per page has last
                    ' index 19 < 45, so rows 0 to 19 are shown.
                    If ((pageRow * (pageNo + 1)) - 1) < rowCount Then
                        For i As Integer = pageRow * pageNo To ((pageRow * (pageNo + 1)) - 1)
                            ' Columns are the check cell as "False", a row number running on
                            ' across pages, vdid, quantity and VDNAME.
                            dgvPO.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("vdid").ToString, .Rows(i)("quantity").ToString, .Rows(i)("VDNAME").ToString)
                        Next
                    Else
                        ' The last, partial page ends at rowCount - 1: page 2 of 45 rows at 20 per
                        ' page runs from 40 to 44, five rows.
                        For i As Integer = (pageRow * pageNo) To rowCount - 1
                            dgvPO.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("vdid").ToString, .Rows(i)("quantity").ToString, .Rows(i)("VDNAME").ToString)
                        Next
                    End If
                End With
            End If


            lblAllpage.Text = "/" & pageCount
            ' The page box is enabled only when there is more than one page.
            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If

            ' First and Previous are disabled on page 0, which keeps btnPrev from moving pageNo
            ' below zero.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled only while rows follow this page: on page 2 of 45 rows,
            ' 20 * 3 = 60 is not below 45, so both are disabled.
            If ((pageRow * (pageNo + 1))) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the items of one vendor at the given status in the order in _order, fills dgvResource
    ''' and sums the line totals into txtTotal.
    ''' </summary>
    Private Sub Load_Resource(status As Integer, vdid As String)
        Try
            Dim total As Double = 0.0
            Dim rc As Integer = 0
            ResourceDT = objPo.QueryAcqitemByVDIDnGroup(status, vdid, "", "", _order)
            ' With no items the caption shows 0, the grid is cleared and the total reads 0.00.
            If ResourceDT Is Nothing OrElse ResourceDT.Rows.Count = 0 Then

                rc = 0
                grbResource.Text = MessageLanguage.getMessage(Me.GetType(), "รายการทรัพยากรในใบสั่งซื้อ ({0})", rc)
                dgvResource.Rows.Clear()
                txtTotal.Text = total.ToString("#,##0.00")
            Else
                dgvResource.Rows.Clear()
                With ResourceDT
                    rc = ResourceDT.Rows.Count

                    grbResource.Text = MessageLanguage.getMessage(Me.GetType(), "รายการทรัพยากรในใบสั่งซื้อ ({0})", rc)

                    For i As Integer = 0 To rc - 1
                        ' Blanks are written back into ResourceDT: price becomes 0, net price
                        ' falls back to price and discount becomes 0, so the CDbl and CInt
                        ' conversions below get numbers.
                        If .Rows(i)("price").ToString = "" Then .Rows(i)("price") = "0"
                        If .Rows(i)("netprice").ToString = "" Then .Rows(i)("netprice") = .Rows(i)("price")
                        If .Rows(i)("discount").ToString = "" Then .Rows(i)("discount") = "0"
                        ' The line total in the last column is quantity times net price, for
                        ' example 3 × 120.50 = 361.50.
                        dgvResource.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString,
                                                       .Rows(i)("itemTitle").ToString,
                                                       .Rows(i)("isbn").ToString,
                                                   .Rows(i)("vdname").ToString, .Rows(i)("year").ToString,
                                                   .Rows(i)("edition").ToString,
                                                   CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"),
                                                   CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                                     .Rows(i)("quantity").ToString, (CInt(.Rows(i)("quantity").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))

                        ' Each line total is rounded to two decimals by the format and parsed back
                        ' before it is added, so the sum matches the shown lines: 3 × 10.333 =
                        ' 30.999 adds 31.00.
                        total += CDbl((CInt(.Rows(i)("quantity").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))
                    Next

                    ' This text, with its group commas removed, is written as TOTALMONEY by
                    ' Insert_PODoc.
                    txtTotal.Text = total.ToString("#,##0.00")
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 5, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub
    ''' <summary>
    ''' Builds List, ACQITEMAPVList and ItemIDList from every row of dgvResource; the check cells
    ''' play no part, so all items shown for the vendor are taken.
    ''' </summary>
    Private Sub Select_ACQITEMIDList()

        Dim APVDT As New DataTable
        List = New ArrayList
        ACQITEMAPVList = New ArrayList
        ' Each acqbibid is kept once; rows for titles 7, 7 and 9 give List {7, 9}.
        For Each row As DataGridViewRow In dgvResource.Rows
            If Not List.Contains(row.Cells("Colacqbibid").Value.ToString()) Then List.Add(row.Cells("Colacqbibid").Value.ToString())
        Next
        If List.Count = 0 Then
            ' With nothing collected only the cursor is reset and the lists stay empty, which the
            ' button handlers read as "nothing selected".
            Me.Cursor = Cursors.Default
        Else
            ItemIDList = ""
            For Each acqbibid As String In List
                ' The filter compares acqbibid as a number, and only the first matching row is
                ' used.
                Dim RowSf As DataRow() = ResourceDT.Select("acqbibid = " & acqbibid.ToString & "")
                ' Items are fetched per title for status 304 and the vendor in _VDID; if title 7
                ' yields items 11 and 12 and title 9 yields 13, ACQITEMAPVList becomes 11, 12, 13.
                APVDT = objPo.QueryItemnBibPO(304, _VDID, RowSf(0)("acqbibid").ToString)
                For i As Integer = 0 To APVDT.Rows.Count - 1
                    ACQITEMAPVList.Add(APVDT.Rows(i)("acqitemid").ToString)
                Next
            Next
            For Each item As String In ACQITEMAPVList
                ItemIDList &= item.ToString & ","
            Next
            ' This strips the trailing comma, for example "11,12," becomes "11,12". With no id
            ' collected the list stays empty.
            If Len(ItemIDList) > 0 Then ItemIDList = Mid(ItemIDList, 1, Len(ItemIDList) - 1)
        End If
    End Sub
    ''' <summary>
    ''' Writes one order for the vendor in _VDID and its items in a single transaction, and returns
    ''' True only after commit; a failed connection or any error gives False.
    ''' </summary>
    Private Function Insert_PODoc() As Boolean
        Dim servertime = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim timeNow = objClass.GetServerTime()
        Dim uid = Users.UserID

        ' The generated id serves as both ORDERID and ORDERNUMBER of the new row.
        Dim porderid = objPo.GenPODOCID()

        Dim db As New DbExecute
        Dim trans As OracleTransaction
        Dim cmd As OracleCommand
        If db.OpenConn(Nothing) Then

            cmd = db.Conn.CreateCommand
            trans = db.Conn.BeginTransaction
            ' Every statement below runs on this command, so the header, the item updates and the
            ' order-item rows commit or roll back together.
            cmd.Transaction = trans


            Try
                strSQL = "insert into lib_acqorder(ORDERID,ORDERNUMBER,ORDERDATE," _
                            & "ORDERTIME,TOTALMONEY,PRINTFALG,SENDMAILFLAG,OFFICERID,VDID)" _
                            & " values(" _
                            & porderid & "" _
                            & ",'" & porderid & "'" _
                            & ",'" & servertime & "'" _
                            & ",'" & timeNow & "'" _
                            & "," & Replace(Me.txtTotal.Text, ",", "") _
                            & ",0" _
                            & ",0" _
                            & "," & uid & "" _
                            & ", " & _VDID & ")"

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                strSQL = "update lib_acqitem set"
                strSQL += " PROCESSID=305"
                strSQL += ",itemstatus=13"
                strSQL += " where acqitemid in (" & ItemIDList & ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The command is passed on so this status update joins the same transaction.
                objResource.UpdateAcqItemStatusWithComm(ItemIDList, 13, cmd)

                Dim reader As OracleDataReader
                ' The ORDERID of the row inserted above is read back on the same transaction.
                ' _ORDERID then drives the order-item inserts, the print flag and the report.
                strSQL = "select ORDERID from lib_acqorder where ORDERID=:porderid"
                cmd.CommandText = strSQL
                ' Named parameters stay on the command, so they are cleared once the reader is
                ' open, leaving the later inserts without stray parameters.
                cmd.Parameters.Add("porderid", porderid)
                reader = cmd.ExecuteReader()
                cmd.Parameters.Clear()
                If reader.HasRows Then
                    reader.Read()
                    _ORDERID = reader("ORDERID").ToString()
                End If
                reader.Close()

                ' One LIB_ACQORDERITEM row is added for each collected acqitemid, linking it to
                ' _ORDERID.
                For Each item As String In ACQITEMAPVList

                    strSQL = "insert into LIB_ACQORDERITEM(ORDERID,ACQITEMID)"
                    strSQL += " values("
                    strSQL += _ORDERID & ""
                    strSQL += "," & item.ToString & ""
                    strSQL += ")"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next

                trans.Commit()
                db.CloseConn(Nothing)

                Return True
            Catch ex As Exception
                ' Any error undoes all statements above and shows code 06.formID.6.1, and Finally
                ' closes the connection.
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 6, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                db.CloseConn(Nothing)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Limits the vendor grid to one checked row: all checks are cleared, so the current row always
    ''' ends up checked.
    ''' </summary>
    Private Sub dgvPO_Click(sender As Object, e As EventArgs) Handles dgvPO.Click
        If dgvPO.RowCount > 0 Then
            For i As Integer = 0 To dgvPO.RowCount - 1
                dgvPO.Rows(i).Cells("ColCheck").Value = False
            Next
            If dgvPO.CurrentRow.Cells("ColCheck").Value Then
                dgvPO.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvPO.CurrentRow.Cells("ColCheck").Value = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the search condition panel.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If Me.pnCondition.Visible = False Then
            Me.pnCondition.Visible = True
        Else
            Me.pnCondition.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Creates the order for the items of the current vendor after confirmation, then shows the
    ''' order document and, once it is printed, updates the print flag and the items.
    ''' </summary>
    Private Sub btnCreatePO_Click(sender As Object, e As EventArgs) Handles btnCreatePO.Click
        Select_ACQITEMIDList()
        ' Both lists must hold something: titles with no status-304 items leave ACQITEMAPVList
        ' empty and stop here.
        If List.Count = 0 OrElse ACQITEMAPVList.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการจัดทำใบสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Return
        End If
        If MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "ยันยันการจัดทำใบสั่งซื้อหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            If Insert_PODoc() Then
                Try

                    Dim db As New DbExecute
                    strSQL = "select printfalg from lib_acqorder"
                    strSQL += " where ORDERID=" & _ORDERID
                    Dim printfalg As String
                    ' The print flag of the new order is read back; the first branch runs for any
                    ' value other than "1".
                    printfalg = db.GetResult(strSQL)
                    If printfalg <> "1" Then
                        Me.Cursor = Cursors.WaitCursor
                        Dim dtreport As New DataTable
                        If LocalSettings.Default.SysCulture.ToString = "en" Then
                            ' The document layout follows the system culture: "po-EN" for "en",
                            ' "po-TH" otherwise.
                            dtreport = objDoc.GetDocument("order", "po-EN", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                        Else
                            dtreport = objDoc.GetDocument("order", "po-TH", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                        End If

                        'Call Report
                        Dim printer As New FrmShowDocument(dtreport, FrmShowDocument.Doc.order)
                        If printer.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' These updates run after the commit, each as its own statement, and
                            ' only when the document dialog returns OK.
                            strSQL = "update lib_acqorder set PRINTFALG=" & printer._PrintStatus & ""
                            strSQL += " where ORDERID=" & _ORDERID
                            db.Execute(strSQL)
                            'Update ITEM
                            Dim dt As New DataTable
                            strSQL = "select acqitemid from lib_acqorderitem where ORDERID=" & _ORDERID & ""
                            dt = db.GetRows(strSQL)
                            If dt.Rows.Count > 0 Then
                                ' Every item linked to the order is moved to process 601 with item
                                ' status 13.
                                For i As Integer = 0 To dt.Rows.Count - 1
                                    strSQL = " update lib_acqitem set PROCESSID=601 ,ITEMSTATUS=13"
                                    strSQL += " where acqitemid = " & dt.Rows(i)("acqitemid").ToString
                                    db.Execute(strSQL)
                                Next
                            End If
                            ' The vendor list is queried again and the current page reloaded, so a
                            ' vendor whose items were all ordered drops out.
                            Query_PODoc(304)
                            Load_PODOC(pageNo)
                        End If
                        Me.Cursor = Cursors.Default
                        ' This success message appears whether or not the document dialog returned
                        ' OK.
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        Dim dtreport As New DataTable
                        If LocalSettings.Default.SysCulture.ToString = "en" Then
                            dtreport = objDoc.GetDocument("order", "po-EN", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                        Else
                            dtreport = objDoc.GetDocument("order", "po-TH", True, _ORDERID, "", 0, "", acqSort.Defaultvalue)
                        End If
                        'Call Report
                        Dim printer As New FrmShowDocument(dtreport, FrmShowDocument.Doc.order)
                        ' When the flag is already "1" the document is only shown again; no flag
                        ' or item update is made.
                        If printer.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Query_PODoc(304)
                            Load_PODOC(pageNo)
                        End If
                        Me.Cursor = Cursors.Default

                    End If
                Catch ex As Exception
                    ' Errors after the commit show code 06.formID.7.1; the order already written
                    ' stays.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 7, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the items of the vendor in the newly current row; any exception, such as from a
    ''' cleared grid with no current row, is ignored.
    ''' </summary>
    Private Sub dgvPO_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPO.SelectionChanged
        Try
            _VDID = dgvPO.CurrentRow.Cells("Colvdid1").Value.ToString()
            Load_Resource(304, _VDID)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Collapses or expands the lower panel, with image index 1 for collapsed and 0 for expanded.
    ''' </summary>
    Private Sub lblSplit_Click(sender As Object, e As EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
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
    ''' A new search always starts again at the first page.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Query_PODoc(304, cmbPubSearch.SelectedValue.ToString, "vd", cmblocation.SelectedValue.ToString)
        Load_PODOC(0)
    End Sub
    ''' <summary>
    ''' Only the combos are reset to "9999"; the list changes when the next search runs.
    ''' </summary>
    Private Sub btnClearSearch_Click(sender As Object, e As EventArgs) Handles btnClearSearch.Click
        SelectValue(cmblocation, "9999")
        SelectValue(cmbPubSearch, "9999")
    End Sub
    ''' <summary>
    ''' A new page size restarts at page 0 after the list is queried again; while dgvPO is empty
    ''' nothing happens.
    ''' </summary>
    Private Sub cmbListNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListNum.SelectedIndexChanged
        If dgvPO.RowCount = 0 Then Exit Sub
        pageNo = 0
        Query_PODoc(304)
        Load_PODOC(pageNo)
    End Sub
    Private Sub btnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        pageNo = 0
        Load_PODOC(pageNo)
    End Sub
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        ' Stays in range because btnPrev is disabled on page 0.
        pageNo -= 1
        Load_PODOC(pageNo)
    End Sub
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pageNo += 1
        Load_PODOC(pageNo)
    End Sub
    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        ' Jumps to the last zero-based page, which is pageCount - 1.
        pageNo = pageCount - 1
        Load_PODOC(pageNo)
    End Sub
    Private Sub txtPage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPage.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtPage.Text = "" Then Exit Select
                Me.Cursor = Cursors.WaitCursor
                ' The typed page is one-based, so it is reduced by one, and Math.Max turns 0 into
                ' the first page.
                Load_PODOC(Math.Max(CInt(txtPage.Text) - 1, 0))
                Me.Cursor = Cursors.Default
        End Select
    End Sub
    Private Sub txtPage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPage.KeyPress
        ' Control characters 0 to 31, digits 48 to 57 and 127 pass; every other key is swallowed,
        ' so only digits reach the page box.
        Select Case Asc(e.KeyChar)
            Case 0 To 31
            Case 48 To 57
            Case 127
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub tsbSort_Click(sender As Object, e As EventArgs) Handles tsbSort.Click
        ' The dialog opens on the current order; on OK the items of the same vendor are reloaded,
        ' while the vendor list is left as it is.
        Dim sortdlg As New DlgSort(_order)
        If sortdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _order = sortdlg.Order
            Load_Resource(304, _VDID)

        End If

    End Sub
    ''' <summary>
    ''' Collects the vendor's items first and stops when there are none, then opens the cancel
    ''' dialog for _VDID at status 304 and, on OK, queries again and reloads the current page.
    ''' </summary>
    Private Sub btnCancelCreatePO_Click(sender As Object, e As EventArgs) Handles btnCancelCreatePO.Click
        Select_ACQITEMIDList()
        If List.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType(), "เลือกรายการที่ต้องการยกเลิกการจัดทำใบสั่งซื้อ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Cursor = Cursors.Default
            Return
        End If
        Dim dig As New DlgCancelPODoc(_VDID, 304)
        If dig.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Query_PODoc(304)
            Load_PODOC(pageNo)
        End If

    End Sub
    ''' <summary>
    ''' Undoes the ordering step for the items in ItemIDList and ACQITEMAPVList in one transaction:
    ''' items go back to process 2, the linked approval order gets status 2, and each item's net
    ''' price is returned to its budget unit.
    ''' </summary>
    Private Function Cancel_CreatePODoc() As Boolean
        Dim servertime = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim timeNow = objClass.GetServerTime()
        Dim uid = Users.UserID

        Dim porderid = objPo.GenPODOCID()

        Dim db As New DbExecute
        Dim trans As OracleTransaction
        Dim cmd As OracleCommand
        If db.OpenConn(Nothing) Then

            cmd = db.Conn.CreateCommand
            trans = db.Conn.BeginTransaction
            cmd.Transaction = trans


            Try

                strSQL = "update lib_acqitem set"
                strSQL += " PROCESSID=2"
                strSQL += " where acqitemid in (" & ItemIDList & ")"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Dim reader As OracleDataReader
                ' Only the first APPORID found is kept, in _ORDERID, and that approval order alone
                ' gets status 2.
                strSQL = "select distinct a.APPORID"
                strSQL += " from lib_acqapproveorder a,lib_acqapporderitem ai"
                strSQL += " where a.apporid = ai.apporid"
                strSQL += " and ai.acqitemid in (" & ItemIDList & ")"
                cmd.CommandText = strSQL
                reader = cmd.ExecuteReader()
                If reader.HasRows Then
                    reader.Read()
                    _ORDERID = reader("APPORID").ToString()
                End If
                reader.Close()

                strSQL = "update lib_acqapproveorder set"
                strSQL += " APPORSTATUS=2"
                strSQL += " where APPORID=" & _ORDERID
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                'Insert Back Transaction
                Dim netprice As Double = 0.0
                For Each itemno As String In ACQITEMAPVList

                    'CHECK NETPRICE AND BUDGET-CHART-UNIT  INFO FROM ACQITEM

                    strSQL = "select i.netprice from lib_acqitem i,lib_acqapporderitem ai"
                    strSQL += " where i.acqitemid=ai.acqitemid"
                    strSQL += " and i.acqitemid=" & itemno.ToString
                    cmd.CommandText = strSQL
                    reader = cmd.ExecuteReader()
                    If reader.HasRows Then
                        reader.Read()
                        netprice = CDbl(reader("netprice").ToString)
                    End If
                    reader.Close()

                    ' Finds the budget unit policy, budget and unit for the item; only the first
                    ' row of the result is used.
                    strSQL = "select i.upid ,b.budgetid,uc.unitid,uc.balancetemp,uc.balance "
                    strSQL += " from lib_acqitem i,lib_acqbudget b,lib_acqunit u,lib_acqunitpolicy uc "
                    strSQL += " where i.acqitemid = " & itemno.ToString
                    strSQL += " and i.upid = uc.upid"
                    strSQL += " and uc.budgetid = b.budgetid"
                    strSQL += " and uc.unitid = u.unitid"
                    strSQL += " group by  i.upid ,b.budgetid,uc.unitid, uc.balancetemp,uc.balance"
                    Dim dtbudget As New DataTable
                    Dim da As New OracleDataAdapter(strSQL, db.Conn)
                    da.Fill(dtbudget)

                    ' Records a transaction of type "15" against the approval order for the item's
                    ' net price, then adds the same amount back to the unit's balance with "plus".
                    strSQL = objPolicy.INSERT_TRANSACTION(itemno.ToString, dtbudget.Rows(0)("unitid").ToString, dtbudget.Rows(0)("budgetid").ToString, netprice, "15", _ORDERID, "ยกเลิกการสั่งซื้อ", cmd, dtbudget.Rows(0)("upid").ToString, False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = objPolicy.UpdateBalance(dtbudget.Rows(0)("upid").ToString, netprice, "plus", cmd)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                Next


                trans.Commit()
                db.CloseConn(Nothing)

                Return True
            Catch ex As Exception
                ' Any error rolls back every update above and shows code 06.formID.8.1.
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 8, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                db.CloseConn(Nothing)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Queries again with the current filters and returns to the first page.
    ''' </summary>
    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        Query_PODoc(304)
        Load_PODOC(0)
    End Sub
End Class
