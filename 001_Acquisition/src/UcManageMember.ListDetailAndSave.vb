' Lists serial acquisition items waiting for subscription details, shows one item's details and
' saves a subscription with its budget postings. Query_Serial fills the shared SGDT table and
' rowCount. Load_ACQITEM pages SGDT into dgvSuggestion and then calls the selection handler. That
' handler stores the current row's ids in shared fields (BIBID, LocationID, ACQITEMID, ACQBIBID,
' REGID) and calls Load_Detail, which fills the detail controls. SaveMember reads ACQBIBID, REGID
' and those controls, so a row must be selected before saving.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Partial Public Class UcManageMember
    Inherits UserControl


    ''' <summary>
    ''' Binds cmbPriority to the rows returned by objPolicy.Priority, shows PRIONAME, keeps PRIOID
    ''' as the value, and preselects objClass.GetPrioID; Load_Detail later selects a row's PRIOID in
    ''' this same combo.
    ''' </summary>
    Private Sub Load_Priority()
        Try
            Dim Db As New DbExecute
            Dim sqlDt As New DataTable

            strSQL = objPolicy.Priority
            sqlDt = Db.GetRows(strSQL)

            ' With no rows the combo stays unbound, and the later SelectValue calls on it have
            ' nothing to match.
            If sqlDt Is Nothing OrElse sqlDt.Rows.Count = 0 Then
                Exit Sub
            End If

            cmbPriority.DataSource = sqlDt
            cmbPriority.DisplayMember = sqlDt.Columns("PRIONAME").ToString
            cmbPriority.ValueMember = sqlDt.Columns("PRIOID").ToString
            SelectValue(cmbPriority, objClass.GetPrioID)


        Catch ex As Exception
            ' Every error box in this file shows the code "06.formId.N.1", and each method uses
            ' its own N (9 to 14), so a message can be traced to the method that raised it.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 9, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Binds cmbPublisher to every publisher (empty filter), showing VDNAME and keeping VDID, then
    ''' selects the entry whose value is "0".
    ''' </summary>
    Private Sub Load_BookPublisher()
        Try
            Dim Db As New DbExecute
            Dim sqlDt As New DataTable

            strSQL = objVendor.QueryPublisher("")
            sqlDt = Db.GetRows(strSQL)

            If sqlDt Is Nothing OrElse sqlDt.Rows.Count = 0 Then
                Exit Sub
            End If

            cmbPublisher.DataSource = sqlDt
            cmbPublisher.DisplayMember = sqlDt.Columns("VDNAME").ToString
            cmbPublisher.ValueMember = sqlDt.Columns("VDID").ToString
            SelectValue(cmbPublisher, "0")

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 10, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' Replaces the shared SGDT with the filtered item list and sets rowCount, the group box
    ''' caption and the edit and export buttons; Load_ACQITEM must be called afterwards to show the
    ''' rows.
    ''' </summary>
    Private Sub Query_Serial(ByVal status As String, ByVal location As String, ByVal budget As String, ByVal patron As String, ByVal type As Integer, ByVal keyword As String)
        Try
            SGDT = New DataTable
            ' Arguments go in the order status, "", location, patron, budget, type, keyword,
            ' "9999", which differs from this method's own parameter order.
            SGDT = objAcqSrl.QueryAcqItemCount(status, "", location, patron, budget, type, keyword, "9999")


            ' On an empty result rowCount becomes 0 and edit and export are disabled, so
            ' Load_ACQITEM then clears the grid and shows "/0".
            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                rowCount = 0

                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอบันทึกข้อมูลการสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = False
                tsbExport.Enabled = False
            Else
                ' "repeat" and "expand" are empty columns that Load_ACQITEM fills in as it
                ' displays each row.
                SGDT.Columns.Add("repeat", GetType(String))
                SGDT.Columns.Add("expand", GetType(String))
                rowCount = SGDT.Rows.Count
                grbDgv.Text = MessageLanguage.getMessage(Me.GetType, "รายการวารสารรอบันทึกข้อมูลการสมัครสมาชิก ({0})", rowCount)
                tsbEditDetail.Enabled = True
                tsbExport.Enabled = True

            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 11, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub
    ''' <summary>
    ''' Shows one zero-based page of SGDT in dgvSuggestion and updates the page box and navigation
    ''' buttons; rowCount must already match SGDT.
    ''' </summary>
    Private Sub Load_ACQITEM(ByVal page As Integer)
        Try
            pageNo = page

            ' pageRow comes from the list-size combo, so a new choice there takes effect on the
            ' next call.
            pageRow = CInt(cmbListNum.SelectedItem)
            ' For example, 23 rows at 10 per page gives Ceiling(2.3) = 3 pages, numbered 0 to 2
            ' here.
            pageCount = Ceiling(rowCount / pageRow)
            Dim i As Integer


            If SGDT Is Nothing OrElse SGDT.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else

                dgvSuggestion.Rows.Clear()
                With SGDT
                    ' Tests whether the page's last index exists. With 23 rows and 10 per page,
                    ' page 1 checks 19 < 23 and shows rows 10 to 19. Page 2 checks 29 < 23, which
                    ' fails, so the other branch shows rows 20 to 22.
                    If pageRow * (pageNo + 1) - 1 < rowCount Then 'ไม่เต็มหน้าสุดท้าย
                        ' Each row is normalised inside SGDT itself, so the values stay for later
                        ' page loads. repeatflag "0" or "1" becomes a localised label, and any
                        ' other flag leaves "repeat" blank. expand is "1" only when quantity is
                        ' above 1. Empty price, netprice and discount become "0" so the CDbl
                        ' formatting below does not fail.
                        For i = pageRow * pageNo To pageRow * (pageNo + 1) - 1
                            'status

                            If .Rows(i).Item("repeatflag").ToString = "0" Then 'ไม่ซ้ำ
                                .Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf .Rows(i).Item("repeatflag").ToString = "1" Then 'ซ้ำ
                                .Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            'quantity
                            If CInt(.Rows(i).Item("quantity").ToString) > 1 Then
                                .Rows(i).Item("expand") = "1"
                            Else
                                .Rows(i).Item("expand") = "0"
                            End If
                            'netprice
                            If .Rows(i).Item("price").ToString = "" Then
                                .Rows(i).Item("price") = "0"
                            End If
                            If .Rows(i).Item("netprice").ToString = "" Then
                                .Rows(i).Item("netprice") = "0"
                            End If
                            If .Rows(i).Item("discount").ToString = "" Then
                                .Rows(i).Item("discount") = "0"
                            End If
                            ' Cell order must match the grid's column order. The first cell starts
                            ' the checkbox unchecked. The second is the 1-based position in the
                            ' whole list, so page 2 at 10 rows starts at 21. Amounts are shown
                            ' with thousands separators and two decimals.
                            dgvSuggestion.Rows.Add(
                                CStr(False), (i + 1).ToString,
                                .Rows(i).Item("PRIONAME").ToString,
                                .Rows(i).Item("acqbibid").ToString,
                                .Rows(i).Item("acqitemid").ToString,
                                .Rows(i).Item("complete"),
                                .Rows(i).Item("repeat").ToString,
                                .Rows(i).Item("ToolTip").ToString,
                                .Rows(i).Item("CompleteComment").ToString,
                                .Rows(i).Item("Title").ToString,
                                .Rows(i).Item("ISBN").ToString,
                                .Rows(i).Item("FREQDESC").ToString,
                                .Rows(i).Item("PUBLISHER").ToString,
                                .Rows(i).Item("year").ToString,
                                .Rows(i).Item("edition").ToString,
                                .Rows(i).Item("quantity").ToString,
                                CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"),
                                CDbl(.Rows(i).Item("discount").ToString).ToString("#,##0.00"),
                                CDbl(.Rows(i).Item("netprice").ToString).ToString("#,##0.00"),
                                .Rows(i).Item("unitname").ToString,
                                .Rows(i).Item("expand").ToString,
                                .Rows(i).Item("upid").ToString,
                                .Rows(i).Item("locationid").ToString,
                            .Rows(i).Item("regid").ToString,
                            .Rows(i).Item("bibid").ToString,
                            .Rows(i).Item("vdid").ToString)
                        Next

                    Else 'เต็มหน้าสุดท้าย
                        ' Partial last page: rows run from the page start up to rowCount - 1.
                        For i = pageRow * pageNo To rowCount - 1
                            'status
                            If .Rows(i).Item("repeatflag").ToString = "0" Then 'ไม่ซ้ำ
                                .Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType, "ไม่ซ้ำ")
                            ElseIf .Rows(i).Item("repeatflag").ToString = "1" Then 'ซ้ำ
                                .Rows(i).Item("repeat") = MessageLanguage.getMessage(Me.GetType, "ซ้ำ")
                            End If
                            'quantity
                            If CInt(.Rows(i).Item("quantity").ToString) > 1 Then
                                .Rows(i).Item("expand") = "1"
                            Else
                                .Rows(i).Item("expand") = "0"
                            End If
                            'netprice
                            If .Rows(i).Item("price").ToString = "" Then
                                .Rows(i).Item("price") = "0"
                            End If
                            If .Rows(i).Item("netprice").ToString = "" Then
                                .Rows(i).Item("netprice") = "0"
                            End If
                            If .Rows(i).Item("discount").ToString = "" Then
                                .Rows(i).Item("discount") = "0"
                            End If

                            dgvSuggestion.Rows.Add(
                               CStr(False), (i + 1).ToString,
                                .Rows(i).Item("PRIONAME").ToString,
                                .Rows(i).Item("acqbibid").ToString,
                            .Rows(i).Item("acqitemid").ToString,
                            .Rows(i).Item("complete"),
                            .Rows(i).Item("repeat").ToString,
                            .Rows(i).Item("ToolTip").ToString,
                            .Rows(i).Item("CompleteComment").ToString,
                            .Rows(i).Item("Title").ToString,
                                .Rows(i).Item("ISBN").ToString,
                                .Rows(i).Item("FREQDESC").ToString,
                                .Rows(i).Item("PUBLISHER").ToString,
                                .Rows(i).Item("year").ToString,
                                .Rows(i).Item("edition").ToString,
                                .Rows(i).Item("quantity").ToString,
                                CDbl(.Rows(i).Item("price").ToString).ToString("#,##0.00"),
                                CDbl(.Rows(i).Item("discount").ToString).ToString("#,##0.00"),
                                CDbl(.Rows(i).Item("netprice").ToString).ToString("#,##0.00"),
                                .Rows(i).Item("unitname").ToString,
                                .Rows(i).Item("expand").ToString,
                                .Rows(i).Item("upid").ToString,
                                .Rows(i).Item("locationid").ToString,
                            .Rows(i).Item("regid").ToString,
                            .Rows(i).Item("bibid").ToString,
                            .Rows(i).Item("vdid").ToString)
                        Next
                    End If

                End With
                ' Mono raised SelectionChanged before the rows' values were set: the current row's serial is read now.
                dgvSuggestion_SelectionChanged(Nothing, EventArgs.Empty)
            End If


            ' Even with no rows the page box shows 1, and it can be edited only when there is more
            ' than one page.
            lblAllpage.Text = "/" & pageCount
            If pageCount > 1 Then
                txtPage.Text = pageNo + 1
                txtPage.Enabled = True
            Else
                txtPage.Text = pageNo + 1
                txtPage.Enabled = False
            End If


            ' First and Previous are available on every page except page 0.
            If pageNo = 0 Then
                btnFirst.Enabled = False
                btnPrev.Enabled = False
            Else
                btnFirst.Enabled = True
                btnPrev.Enabled = True
            End If

            ' Next and Last stay enabled while rows remain after this page; with 23 rows, 10 per
            ' page on page 2, 30 < 23 fails and both are disabled.
            If (pageRow * (pageNo + 1)) < rowCount Then
                btnLast.Enabled = True
                btnNext.Enabled = True
            Else
                btnLast.Enabled = False
                btnNext.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 12, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail controls for the item in the shared ACQBIBID, filtered by the shared
    ''' status, with every other filter at its "9999" or 999 value. If several rows come back, each
    ''' overwrites the controls and the last one stays shown.
    ''' </summary>
    Private Sub Load_Detail()
        Try

            Dim sqlDt As New DataTable
            sqlDt = objAcqSrl.QueryAcqItemCount(status, ACQBIBID, "9999", "9999", "9999", 999, "", "9999")
            If sqlDt Is Nothing OrElse sqlDt.Rows.Count = 0 Then
                Exit Sub
            End If

            For Each dr As DataRow In sqlDt.Rows
                ' The vendor from getRegisVdid is selected first, but the row's vdid check further
                ' down runs afterwards and sets the final selection.
                Dim vdid As String = getRegisVdid(ACQBIBID, ACQITEMID)
                If vdid <> "" Then
                    SelectValue(cmbVendor, vdid)
                Else
                    cmbVendor.SelectedIndex = 0
                End If

                SelectValue(cmbMLocation, dr.Item("locationid").ToString)
                SelectValue(cmbMatType, dr.Item("mattypeid").ToString()) 'ประเภทสิ่งพิมพ์

                'TAB รายละเอียด
                txtTitle.Text = dr.Item("title").ToString
                ' Title and ISBN fill both the detail boxes and the J-prefixed boxes.
                txtJTitle.Text = dr.Item("title").ToString
                txtISSN.Text = dr.Item("isbn").ToString
                txtJIssn.Text = dr.Item("isbn").ToString
                ' A null vdid or "0" selects the combo's first entry; any other value is looked up
                ' in the combo.
                If IsDBNull(dr.Item("vdid")) OrElse dr.Item("vdid").ToString = "0" Then
                    cmbVendor.SelectedIndex = 0
                Else
                    SelectValue(cmbVendor, dr.Item("vdid").ToString)
                End If
                SelectValue(cmbFreq, dr.Item("freqid").ToString)
                SelectValue(cmbPublisher, dr.Item("publisherid").ToString)
                SelectValue(cmbLanguage, dr.Item("langcode").ToString)
                SelectValue(cmbPriority, dr.Item("PRIOID").ToString)
                ' Price and net price test for DBNull, while fee below tests for an empty string;
                ' both ways reach "0.00" for a null column, because DBNull.ToString gives "".
                If IsDBNull(dr.Item("price")) Then
                    txtPrice.Text = "0.00"
                Else
                    txtPrice.Text = CDbl(dr.Item("price").ToString).ToString("#,##0.00")
                End If

                If IsDBNull(dr.Item("netprice")) Then
                    txtNetprice.Text = "0.00"
                Else
                    txtNetprice.Text = CDbl(dr.Item("netprice").ToString).ToString("#,##0.00")
                End If

                txtReason.Text = dr.Item("reason").ToString
                txtApprover.Text = objClass.GetUserNameByMemberid(dr.Item("PATRONID").ToString)
                txtEmail.Text = objClass.GetUserEmailbyMemberid(dr.Item("PATRONID").ToString)
                ' BudgetID keeps the row's upid; when it is empty, all four budget boxes are
                ' cleared below.
                BudgetID = dr.Item("upid").ToString

                txtSuggestDate.Text = objResource.QuerySuggestionDate(2, "", ACQBIBID)


                txtRepeat.Text = dr.Item("repeatnote").ToString
                txtYear.Text = dr.Item("startyear").ToString

                txtNumyear.Text = dr.Item("numyear").ToString
                txtStartIssue.Text = dr.Item("startissue").ToString

                If dr.Item("fee").ToString = "" Then
                    txtFee.Text = "0.00"
                Else
                    txtFee.Text = CDbl(dr.Item("fee").ToString).ToString("#,##0.00")
                End If

                ' A present budget with an empty BALANCE or BALANCETEMP shows a blank box instead
                ' of 0.00.
                If BudgetID <> "" Then
                    txtBName.Text = dr.Item("unitname").ToString
                    txtBCode.Text = dr.Item("unitcode").ToString
                    If (dr.Item("BALANCE").ToString) <> "" Then
                        txtBBalance.Text = CDbl(dr.Item("BALANCE").ToString).ToString("#,##0.00")
                    Else
                        txtBBalance.Text = ""
                    End If
                    If (dr.Item("BALANCETEMP").ToString) <> "" Then
                        txtBBalanceTemp.Text = CDbl(dr.Item("BALANCETEMP").ToString).ToString("#,##0.00")
                    Else
                        txtBBalanceTemp.Text = ""
                    End If

                Else
                    txtBName.Text = ""
                    txtBCode.Text = ""
                    txtBBalance.Text = ""
                    txtBBalanceTemp.Text = ""

                End If

            Next



        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 13, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


    ''' <summary>
    ''' Writes a subscription for the selected item in one Oracle transaction. It inserts the
    ''' subscription row, moves every item under ACQBIBID to its next status, and posts the fee
    ''' against the budget twice: first as an estimate ("9", "temp" balance), then as received
    ''' ("10", "real" balance). Returns True only after commit; if the connection does not open,
    ''' nothing runs and the default False is returned.
    ''' </summary>
    Private Function SaveMember() As Boolean

        ' The entry date comes from the server clock, not the client, and is kept as a yyyyMMdd
        ' string like the end date.
        Dim todayDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim endDate As String = dtpenddate.Value.ToString("yyyyMMdd")

        Dim Db As New DbExecute
        Dim dt As New DataTable
        With Db
            Dim Conn As OracleConnection = Nothing
            Dim tran As OracleTransaction
            Dim daMemberno As OracleDataReader
            Dim cmd As OracleCommand
            Dim da As OracleDataAdapter


            If .OpenConn(Conn) Then
                cmd = Db.Conn.CreateCommand
                tran = Db.Conn.BeginTransaction
                cmd.Transaction = tran
                ' Every statement runs on cmd inside tran, so any failure before Commit rolls back
                ' the insert, the status update and both postings together.
                Try
                    'สัญญาสมัครสมาชิก หมวดทั่วไป
                    strSQL = "insert into lib_acqsrlsubscription(regid,memberno,invoiceno,dateentered,officerid,memberflag,vdid,enddate,locationid,ISFIRSTREGIS)"
                    strSQL += " values("
                    strSQL += ":regid"
                    strSQL += ",:memberno"
                    strSQL += ",:invoiceno"
                    strSQL += ",:dateentered"
                    strSQL += ",:officerid"
                    strSQL += ",1"
                    strSQL += ",:vdid"
                    strSQL += ",:enddate"
                    strSQL += ",:locationid"
                    strSQL += ",1"
                    strSQL += ")"

                    cmd.CommandText = strSQL
                    ' ODP.NET binds by position unless BindByName is set, so parameters are added
                    ' in the same order as the placeholders in the statement.
                    cmd.Parameters.Add(New OracleParameter("regid", REGID))
                    cmd.Parameters.Add(New OracleParameter("memberno", txtMemberNo.Text))
                    cmd.Parameters.Add(New OracleParameter("invoiceno", txtInvoiceNo.Text))
                    cmd.Parameters.Add(New OracleParameter("dateentered", todayDate))
                    cmd.Parameters.Add(New OracleParameter("officerid", Users.UserID))
                    cmd.Parameters.Add(New OracleParameter("vdid", cmbVendor.SelectedValue.ToString))
                    cmd.Parameters.Add(New OracleParameter("enddate", endDate))
                    cmd.Parameters.Add(New OracleParameter("locationid", cmbMLocation.SelectedValue.ToString))
                    cmd.ExecuteNonQuery()
                    ' Cleared so the next statement on the same command does not get this insert's
                    ' parameters.
                    cmd.Parameters.Clear()


                    ' Updates every item under this ACQBIBID, not just the selected ACQITEMID.
                    strSQL = "update lib_acqitem set"
                    strSQL += " processid=902"
                    strSQL += " ,itemstatus=15"
                    strSQL += " ,SRLSTATUS=2"
                    strSQL += " where acqbibid=:acqbibid"
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add(New OracleParameter("acqbibid", ACQBIBID))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    'ตัดยอด
                    strSQL = "select i.acqitemid,i.upid,uc.budgetid,uc.unitid,(r.payamount+r.payfee) as fee"
                    ' fee is payamount + payfee from the register row; it is the amount posted to
                    ' the budget in both steps below.
                    strSQL += " from lib_acqitem i,lib_acqunitpolicy uc,lib_acqsrlregister r"
                    strSQL += " where i.acqbibid=:acqbibid"
                    strSQL += " and i.upid=uc.upid"
                    strSQL += " and r.acqbibid=i.acqbibid"
                    da = New Oracle.ManagedDataAccess.Client.OracleDataAdapter(strSQL, .Conn)
                    da.SelectCommand.Parameters.Add(New OracleParameter("acqbibid", ACQBIBID))
                    ' Only the first row is used below; an empty result makes Rows(0) throw, which
                    ' rolls the whole save back.
                    da.Fill(dt)
                    'เบิกป ณ ย
                    strSQL = objPolicy.INSERT_TRANSACTION(dt.Rows(0).Item("acqitemid").ToString, dt.Rows(0).Item("unitid").ToString, dt.Rows(0).Item("budgetid").ToString, CDbl(dt.Rows(0).Item("fee").ToString), "9", objClass.ReTextToInsert(txtMemberNo.Text), "ตัดงบประมาณประมาณการ (วารสาร)", cmd, dt.Rows(0).Item("upid").ToString, False)
                    ' The estimate posting is inserted, then the same fee is applied to the "temp"
                    ' balance of the budget row upid.
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(dt.Rows(0).Item("upid").ToString, CDbl(dt.Rows(0).Item("fee").ToString), "temp", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    'ตรวจรับใบเบิกป ณ ย
                    strSQL = objPolicy.INSERT_TRANSACTION(dt.Rows(0).Item("acqitemid").ToString, dt.Rows(0).Item("unitid").ToString, dt.Rows(0).Item("budgetid").ToString, CDbl(dt.Rows(0).Item("fee").ToString), "10", objClass.ReTextToInsert(txtMemberNo.Text), "ตรวจรับ (วารสาร)", cmd, dt.Rows(0).Item("upid").ToString, False)
                    ' The received posting repeats the same fee under code "10", then applies it
                    ' to the "real" balance.
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    strSQL = objPolicy.UpdateBalance(dt.Rows(0).Item("upid").ToString, CDbl(dt.Rows(0).Item("fee").ToString), "real", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()


                    ' The commit comes after all four budget statements, so the status change and
                    ' the postings are saved together.
                    tran.Commit()


                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    ' Rolls back everything from this save, shows code N = 14, and returns False;
                    ' Finally closes the connection on both paths.
                    tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 14, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    .CloseConn(Nothing)

                End Try
            End If
        End With
    End Function


    ''' <summary>
    ''' Toggles the search condition panel.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click
        If Me.pnCondition1.Visible = False Then
            pnCondition1.Visible = True
        Else
            pnCondition1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the add-item dialog only for officers that GetPosSuggestByOfficerid allows; otherwise
    ''' it warns and stops.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        Dim check As Boolean = objPolicy.GetPosSuggestByOfficerid(Users.UserID)
        If check = False Then
            MessageBox.Show("คุณไม่มีสิทธิ์ในการเสนอหรือแนะนำรายการทรัพยากร" & vbNewLine & "โปรดติดต่อผู้ดูแลระบบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim frm As New FrmAddSrlItem(2, 2, FrmAddSrlItem.EditMode.add, "")
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' After an add, the list is reloaded with all filters at their "9999" or 999 values
            ' and the current status, and is shown from page 0.
            Query_Serial(status, "9999", "9999", "9999", 999, "")
            Load_ACQITEM(0)
        End If
    End Sub

    ''' <summary>
    ''' Collapses or restores the detail panel, switching the label icon to 1 when collapsed and to
    ''' 0 when shown.
    ''' </summary>
    Private Sub lblSplit_Click(sender As Object, e As EventArgs) Handles lblSplit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If SplitContainer1.Panel2Collapsed = False Then
                SplitContainer1.Panel2Collapsed = True
                Me.lblSplit.ImageIndex = 1

            Else
                SplitContainer1.Panel2Collapsed = False
                Me.lblSplit.ImageIndex = 0
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgvSuggestion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSuggestion.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' EndEdit commits the pending checkbox edit, so Cells(0).Value already holds the
            ' clicked state when the rows are read.
            dgvSuggestion.EndEdit()


            If dgvSuggestion.Rows.Count > 0 Then
                ' Rows with no check value are skipped; the scan stops at the first unchecked row.
                For rowCheck As Integer = 0 To dgvSuggestion.RowCount - 1
                    If dgvSuggestion.Rows(rowCheck).Cells(0).Value Is Nothing Then
                        Continue For
                    End If

                    If CBool(dgvSuggestion.Rows(rowCheck).Cells(0).Value) = False Then
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                    If CBool(dgvSuggestion.Rows(rowCheck).Cells(0).Value) = True Then
                    End If

                Next
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Any click clears every row's ColCheck, then toggles the current row; since it was just
    ''' cleared, the current row always ends up as the only checked row.
    ''' </summary>
    Private Sub dgvSuggestion_Click(sender As Object, e As EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then

            For i As Integer = 0 To dgvSuggestion.RowCount - 1
                dgvSuggestion.Rows(i).Cells("ColCheck").Value = False
            Next
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value) = True Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Also called directly by Load_ACQITEM after each page load, with a null sender.
    ''' </summary>
    Private Sub dgvSuggestion_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSuggestion.SelectionChanged
        Try

            ' With unsaved edits, Yes keeps the old detail and shared ids even though the grid
            ' selection has already moved; No discards the edits and loads the new row.
            If editmode = True Then
                Dim resultDialogBox As Integer = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "คุณยังไม่ได้บันทึกการแก้ไขข้อมูล ต้องการกลับไปบันทึกก่อนหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If resultDialogBox = DialogResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Return
                End If
            End If

            ' Any exception below, including one from a missing current row, is dropped without a
            ' message; the row ids are cleared, and the previous detail stays shown.
            BIBID = dgvSuggestion.CurrentRow.Cells("Colbibid").Value.ToString
            LocationID = dgvSuggestion.CurrentRow.Cells("Collocationid").Value.ToString
            ' HoldingID is computed from BIBID and LocationID, so those two are read from the row
            ' first.
            HoldingID = objAcqSrl.checkRepeatBibIDHolding(BIBID, LocationID)
            ACQITEMID = dgvSuggestion.CurrentRow.Cells("ColACQITEMID").Value.ToString
            ACQBIBID = dgvSuggestion.CurrentRow.Cells("ColACQBIBID").Value.ToString
            REGID = dgvSuggestion.CurrentRow.Cells("ColREGID").Value.ToString
            ' Load_Detail reads ACQBIBID and ACQITEMID, so both must be set before this call.
            Load_Detail()
        Catch ex As Exception
            BIBID = ""
            LocationID = ""
            HoldingID = ""
            ACQITEMID = ""
            ACQBIBID = ""
            REGID = ""

        End Try
    End Sub
End Class
