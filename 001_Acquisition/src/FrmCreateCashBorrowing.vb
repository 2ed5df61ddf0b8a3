' Builds a cash-borrowing request for a set of acquisition items. The constructor fills the vendor
' list and loads the resource rows into dgvSuggestion, and Rdt keeps the same row order so one
' grid index also addresses Rdt. The user then picks a budget, a responsible member and a reason,
' and may remove rows. Each of these paths recomputes sum and reapplies the budget-balance and
' cash-limit checks that enable or disable Save. Saving expands every remaining row into its
' acquisition item ids and writes the header, item links, status changes, budget transactions and
' balance updates in one Oracle transaction. After that the generated document is shown, its print
' status is written back, and the form closes with OK.
Imports BelsaVik

Public Class FrmCreateCashBorrowing
    Implements ItfAcquisition
    ''' <summary>
    ''' Second number of every error code this form shows, as in
    ''' 06.&lt;formID&gt;.&lt;routine&gt;.1. Each catch uses its own routine number from 1 to 4, so
    ''' a reported code names the routine that failed.
    ''' </summary>
    Private formID As Integer = Acquisition.GlobalVar._FrmCreateCashBorrowing
    Private strSQL As String = ""
    Private _parentPanel As Panel
    Private objResource As New Resource
    Private objVendor As New Vendor
    Private objPolicy As New Policy
    Private objBudget As New Budget
    Private objDocclass As New AcqDocumentClass
    Private objClass As New AcqClass
    Private objCash As New Cash
    Private BudgetID As String = ""
    ''' <summary>
    ''' Provisional balance (balancetemp) of the chosen budget. It stays 0 until a budget is picked,
    ''' and it also serves as the cash limit when the policy row is not in use.
    ''' </summary>
    Private curBTemp As Double = 0
    ''' <summary>
    ''' Running total of netprice times qty over the grid rows. tsbDel_Click recomputes it from the
    ''' grid cells after a row is removed.
    ''' </summary>
    Private sum As Double = 0
    ''' <summary>
    ''' Resource rows loaded by Load_resource, kept in the same order as the grid rows so
    ''' tsbDel_Click can remove the same index from both.
    ''' </summary>
    Dim Rdt As New DataTable
    Private Approverid As String = ""
    Private INVID As String = "" 'Invoice
    ''' <summary>
    ''' Holds the acqbibid of every grid row, filled by Select_ACQBIBIDList just before saving.
    ''' </summary>
    Dim List As New ArrayList
    ''' <summary>
    ''' Acquisition item ids expanded from List. Insert_Cash writes one link row, one status update
    ''' and one budget transaction for each entry.
    ''' </summary>
    Dim ACQITEMList As New ArrayList
    Dim ACQBIBList As String = ""
    Private maxlimit As Double = 0
    Dim cashPo As New DataTable
    ''' <summary>
    ''' Member id of the responsible person, not the officer id. It starts as the logged-in user and
    ''' is replaced when a Patron search returns OK.
    ''' </summary>
    Dim responsibleID As String = ""
    ''' <summary>
    ''' BID and unitid come from the selected budget row and are passed into each budget transaction
    ''' insert.
    ''' </summary>
    Private BID As String = ""
    Private unitid As String = ""
    ReadOnly Property getForm As Form Implements ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    WriteOnly Property ParentPanel As Panel Implements ItfAcquisition.ParentPanel
        Set(value As Panel)
            _parentPanel = value
        End Set
    End Property

    Public Sub New(ByVal acqitemid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtResponse.Text = objClass.GetUserNameByOfficerid(Member.Users.UserID)
        ' The text box shows a name, but the insert needs the member id, so both values are looked
        ' up from the same officer id.
        responsibleID = objClass.GetMemberidByOfficerid(Member.Users.UserID)
        Load_Vendor()
        ' Resources load after vendors. The cash-limit check inside Load_resource runs before any
        ' budget is chosen, so its fallback limit is curBTemp at 0.
        Load_resource(acqitemid)
    End Sub
    Private Sub Load_Vendor()
        Try
            Dim dt As New DataTable
            Dim dbExecute As New Database.DbExecute

            strSQL = objVendor.QueryVendor("", "", "", "")

            dt = dbExecute.GetRows(strSQL)

            ' With no vendors the combo stays unbound and SelectedIndex stays -1, so btnSave_Click
            ' refuses to save.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If

            cmbVendor.DataSource = dt
            cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
            cmbVendor.ValueMember = dt.Columns("VDID").ToString

            ' Preselects the first vendor, so the item update in Insert_Cash has a vendor id
            ' whenever the list is not empty.
            cmbVendor.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Load_resource(ByVal acqitemid As String)
        Try
            ' The request id is generated when the form opens. Insert_Cash and the print-flag
            ' update both read it back from txtBRCID.
            txtBRCID.Text = objCash.Gen_BRCID()
            Rdt = objResource.QueryAcqItemByACQITEMIDCount("7", acqitemid)
            ' No matching rows leaves the grid empty, which makes btnSave_Click exit at once.
            If Rdt Is Nothing OrElse Rdt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
                Exit Sub
            End If
            'Load Data
            dgvSuggestion.Rows.Clear()
            With Rdt
                For i As Integer = 0 To Rdt.Rows.Count - 1

                    ' An empty netprice becomes 0.00 so the CDbl conversions and the total below
                    ' do not throw, and that row then adds nothing to sum.
                    If .Rows(i)("netprice").ToString = "" Then
                        .Rows(i)("netprice") = "0.00"
                    End If

                    'Resource Suggestion
                    dgvSuggestion.Rows.Add(CStr(False),
                                           (i + 1).ToString,
                                           .Rows(i)("acqbibid").ToString,
                                           .Rows(i)("itemTitle").ToString,
                                           .Rows(i)("ISBN").ToString,
                                           .Rows(i)("VDNAME").ToString,
                                           .Rows(i)("year").ToString,
                                           .Rows(i)("edition").ToString,
                                           CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"),
                                           CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"),
                                           CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"),
                                           .Rows(i)("qty").ToString,
                                           (CInt(.Rows(i)("qty").ToString()) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00")
                                           )
                    ' sum is not reset here because the constructor is the only caller and sum
                    ' starts at 0. Example: netprice 250.00 with qty 3 gives a line total of
                    ' 750.00, and two such rows make lblAmount 1,500.00.
                    sum += CDbl(.Rows(i)("netprice").ToString()) * CInt(.Rows(i)("qty").ToString())
                Next
                lblAmount.Text = sum.ToString("#,##0.00")


                ' Only the first policy row is read. When useflag is 1, MAXLIMIT caps one request;
                ' otherwise the cap falls back to curBTemp, which is still 0 here, so any positive
                ' total disables Save until btnSelectBudget_Click reruns the checks.
                cashPo = objPolicy.GetCashPolicy

                If cashPo.Rows.Count > 0 Then
                    If cashPo.Rows(0)("useflag").ToString() = "1" Then
                        maxlimit = CDbl(cashPo.Rows(0)("MAXLIMIT").ToString())
                    Else
                        maxlimit = curBTemp
                    End If


                    ' Only the cash limit is checked here. The balance check needs a budget, so it
                    ' first runs in btnSelectBudget_Click.
                    If sum > maxlimit Then
                        lblWarning.Visible = True
                        btnSave.Enabled = False
                        lblWarning.Text = getMessage("วงเงินในการขอยืมเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                    Else
                        lblWarning.Visible = False
                        btnSave.Enabled = True
                    End If
                End If


            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Collects the acqbibid of every grid row, checked or not, into List and into the comma-joined
    ''' ACQBIBList. The final Mid drops the trailing comma, so 12,15, becomes 12,15.
    ''' </summary>
    Private Sub Select_ACQBIBIDList()
        List = New ArrayList
        For Each dr As DataGridViewRow In dgvSuggestion.Rows
            List.Add(dr.Cells("Colacqbibid").Value.ToString)
        Next

        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ACQBIBList = ""
        For Each i As String In List

            ACQBIBList &= String.Format("{0},", i.ToString)
        Next
        ACQBIBList = Mid(ACQBIBList, 1, Len(ACQBIBList) - 1)
    End Sub
    ''' <summary>
    ''' Writes the header row, then for each id in ACQITEMList a link row, the item's vendor, budget
    ''' and status changes, a budget transaction and a provisional balance update. Any exception
    ''' rolls back every statement and returns False. If the connection cannot open, the function
    ''' ends without a Return, yields False, and btnSave_Click goes no further.
    ''' </summary>
    Private Function Insert_Cash() As Boolean
        Dim BRCCreatedate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim BRCCreatetime As String = objClass.GetServerTime
        Dim dbExec As New Database.DbExecute
        If dbExec.OpenConn(Nothing) Then
            Dim cmd As Oracle.ManagedDataAccess.Client.OracleCommand = dbExec.Conn.CreateCommand
            Dim oraTran As Oracle.ManagedDataAccess.Client.OracleTransaction = dbExec.Conn.BeginTransaction
            ' Every statement below, including those run through objResource and objPolicy, uses
            ' this one command and transaction, so they commit or roll back together.
            cmd.Transaction = oraTran

            Try

                strSQL = "INSERT INTO LIB_ACQBORROWINGCASH(BRCID,BRCCREATEDATE,BRCCREATETIME,"
                strSQL &= " BRCSTATUS,TOTALBORROWING"
                strSQL &= " ,PRINTFLAG,SENDMAILFLAG,CREATEOFFICER,"
                strSQL &= " RESPONSIBLE,APPROVER,UPID,BRCREASON)"
                strSQL &= " Values( "
                strSQL &= " :brcid"
                strSQL &= " ,:brccreatedate"
                strSQL &= " ,:brccreatetime"
                ' BRCSTATUS, PRINTFLAG and SENDMAILFLAG start at a literal 0. PRINTFLAG is updated
                ' later, after the document dialog.
                strSQL &= " ,0 ,:totalborrowing"
                strSQL &= " ,0 , 0"
                strSQL &= " ,:createofficer"
                strSQL &= " ,:responsible" 'Responsible
                strSQL &= " ,:approver"
                strSQL &= " ,:upid"
                strSQL &= " ,:brcreason)"

                cmd.CommandText = strSQL
                ' These commands never set BindByName, so ODP.NET binds parameters by position.
                ' The AddParam calls must stay in the same order as the placeholders in the SQL.
                AddParam(cmd, "brcid", txtBRCID.Text)
                AddParam(cmd, "brccreatedate", BRCCreatedate)
                AddParam(cmd, "brccreatetime", BRCCreatetime)
                ' lblAmount holds the formatted total. The commas are removed and the text is
                ' parsed with the invariant culture, so 1,500.00 becomes 1500.0.
                AddParam(cmd, "totalborrowing", Double.Parse(Replace(lblAmount.Text, ",", ""), Globalization.CultureInfo.InvariantCulture))
                AddParam(cmd, "createofficer", Member.Users.UserID)
                AddParam(cmd, "responsible", responsibleID)
                AddParam(cmd, "approver", Approverid)
                AddParam(cmd, "upid", BudgetID)
                AddParam(cmd, "brcreason", txtReason.Text)
                cmd.ExecuteNonQuery()
                ' Parameters are cleared after each statement because cmd is reused, and leftover
                ' parameters would be bound to the next SQL.
                cmd.Parameters.Clear()


                For Each dr As String In ACQITEMList
                    strSQL = "INSERT INTO LIB_ACQBORROWINGITEM(BRCID,ACQITEMID)"
                    strSQL &= " Values("
                    strSQL &= ":brcid"
                    strSQL &= ",:acqitemid"
                    strSQL &= ")"

                    cmd.CommandText = strSQL
                    AddParam(cmd, "brcid", txtBRCID.Text)
                    AddParam(cmd, "acqitemid", dr.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()


                    'Update Acq item Status
                    strSQL = "UPDATE LIB_ACQITEM SET"
                    ' PROCESSID 703 and ITEMSTATUS 13 are fixed values written into the SQL text.
                    ' The vendor written is the one selected in cmbVendor at save time.
                    strSQL &= " PROCESSID=" & 703
                    strSQL &= ",VDID=:vdid"
                    strSQL &= ",UPID=:upid"
                    strSQL &= ",ITEMSTATUS=" & 13
                    strSQL &= " where acqitemid = :acqitemid"

                    cmd.CommandText = strSQL
                    AddParam(cmd, "vdid", cmbVendor.SelectedValue.ToString)
                    AddParam(cmd, "upid", BudgetID)
                    AddParam(cmd, "acqitemid", dr.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    objResource.UpdateAcqItemStatusWithComm(dr.ToString, 13, cmd)
                    'End>Update

                    'Transaction
                    Dim dtAcqItem As New DataTable
                    ' This read runs through cmd inside the open transaction, so it sees the item
                    ' row as updated above. Its first row's netprice is the amount charged for
                    ' this one item.
                    dtAcqItem = objResource.QueryAcqItemByACQITEMIDwithCommNotUPID(999, dr.ToString, cmd)


                    ' The policy helper returns SQL text for the transaction row, which then runs
                    ' on the same command. The amount is the item's netprice, and the row carries
                    ' the BRCID as its reference.
                    strSQL = objPolicy.INSERT_TRANSACTION(dr.ToString _
                                                          , unitid _
                                                          , BID _
                                                          , CDbl(dtAcqItem.Rows(0)("netprice").ToString) _
                                                          , "9" _
                                                          , txtBRCID.Text _
                                                          , "ตัดงบประมาณประมาณการ" _
                                                          , cmd _
                                                          , BudgetID _
                                                          , False)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Adjusts the budget's provisional (temp) balance by the same netprice,
                    ' keeping it in step with the transaction row just written.
                    strSQL = objPolicy.UpdateBalance(BudgetID, CDbl(dtAcqItem.Rows(0)("netprice").ToString), "temp", cmd)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Next


                oraTran.Commit()
                dbExec.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                ' Rollback undoes the header and every item already processed, so a failure
                ' part-way leaves no partial request.
                oraTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbExec.CloseConn(Nothing)
            End Try

        End If

    End Function

    ''' <summary>
    ''' Creates a named parameter on the given command. With positional binding the name only labels
    ''' the placeholder; the order of the calls decides the match.
    ''' </summary>
    Private Shared Sub AddParam(ByVal cmd As Oracle.ManagedDataAccess.Client.OracleCommand, ByVal name As String, ByVal value As Object)
        Dim p As Oracle.ManagedDataAccess.Client.OracleParameter = cmd.CreateParameter()
        p.ParameterName = name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' The checks run in order: rows, vendor, reason, budget. The first one that fails focuses
        ' the control to fix and stops the save.
        If dgvSuggestion.Rows.Count = 0 Then

            Exit Sub
        End If
        If cmbVendor.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbVendor.Select()
            Exit Sub
        End If
        If txtReason.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุเหตุผลในการขอยืมเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReason.Select()
            Exit Sub
        End If
        If BudgetID = "" Then
            MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnSelectBudget.Select()
            Exit Sub
        End If
        If MessageBox.Show(getMessage("ยืนยันการบันทึกใบขอยืมเงินสดหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' List is rebuilt from the grid at save time, so rows removed by tsbDel_Click are left
            ' out.
            Select_ACQBIBIDList()

            Dim dt As New DataTable
            Dim row As String = ""

            ACQITEMList.Clear()

            For Each i In List

                dt = New DataTable
                ' Only the first matching resource row is used. Each bib is then expanded into all
                ' of its acquisition item ids.
                Dim cond As String = "acqbibid = " & i.ToString
                Dim dr As DataRow() = Rdt.Select(cond)
                dt = objResource.QueryAcqItemIDFromAcqBibID("7", dr(0)("acqbibid").ToString, "", "", "")
                For j As Integer = 0 To dt.Rows.Count - 1
                    ACQITEMList.Add(dt.Rows(j)("acqitemid").ToString)
                Next
            Next

            row = ""
            For Each dr As String In ACQITEMList
                row &= String.Format("{0},", dr.ToString)
            Next


            row = Mid(row, 1, Len(row) - 1)
            INVID = objCash.Gen_INVOICEID()
            'Insert Invoice

            If Insert_Cash() = True Then
                Dim dbExecute As New Database.DbExecute
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Show Document
                Dim brcid As String = ""
                brcid = txtBRCID.Text
                Dim doc As New DataTable

                ' The document template follows the UI culture: en selects the English borrowing
                ' layout, and any other culture selects the Thai one.
                If LocalSettings.Default.SysCulture.ToString() = "en" Then
                    doc = objDocclass.GetDocument("borrowing", "borrowing-EN", True, brcid, "", 0, "", acqSort.Defaultvalue)
                Else
                    doc = objDocclass.GetDocument("borrowing", "borrowing-TH", True, brcid, "", 0, "", acqSort.Defaultvalue)

                End If
                Dim frm As New FrmShowDocument(doc, FrmShowDocument.Doc.brc)
                ' The request is already committed, so the print flag is written on a new
                ' connection. A failure here only shows code 06.<formID>.4.1, and the form still
                ' closes with OK.
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        strSQL = "update LIB_ACQBORROWINGCASH set"
                        strSQL &= " printflag=:printflag"
                        strSQL &= " where BRCID=:brcid"

                        If dbExecute.OpenConn(Nothing) Then
                            Try
                                Dim updCmd As Oracle.ManagedDataAccess.Client.OracleCommand = dbExecute.Conn.CreateCommand
                                updCmd.CommandText = strSQL
                                AddParam(updCmd, "printflag", frm._PrintStatus)
                                AddParam(updCmd, "brcid", brcid)
                                updCmd.ExecuteNonQuery()
                            Finally
                                dbExecute.CloseConn(Nothing)
                            End Try
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If
                'End Show Doc

                Me.Cursor = Cursors.Default
                ' OK tells the caller the request was saved, whereas btnClose_Click returns Retry.
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            End If


        End If

        ' Reached when the user answers No or Insert_Cash returns False, and the form stays open.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnAddVendor_Click(sender As Object, e As EventArgs) Handles btnAddVendor.Click

        Dim dtl As New FrmAddVendor(True, False, False, False, True, False)
        If dtl.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Vendors are reloaded so a newly added one appears. Rebinding also resets the
            ' selection to the first vendor.
            Load_Vendor()
        End If

    End Sub

    Private Sub btnSelectBudget_Click(sender As Object, e As EventArgs) Handles btnSelectBudget.Click
        Try
            Dim dtl As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If dtl.ShowDialog = Windows.Forms.DialogResult.OK Then

                BudgetID = dtl._UPID

                ' This local Rdt hides the field Rdt, so the resource table used by tsbDel_Click
                ' and by saving is not touched.
                Dim Rdt As New DataTable
                Rdt = objBudget.QueryBudgetNamebyUpid(BudgetID, "")
                If Rdt.Rows.Count > 0 Then
                    txtBName.Text = Rdt.Rows(0)("unitnamethai").ToString()
                    txtApprover.Text = objClass.GetUserNameByMemberid(Rdt.Rows(0)("userid").ToString())
                    txtBalance.Text = CDbl(Rdt.Rows(0)("balance").ToString()).ToString("#,##0.00")
                    txtBalancetemp.Text = CDbl(Rdt.Rows(0)("balancetemp").ToString()).ToString("#,##0.00")
                    ' The string is converted to Double by the assignment. curBTemp then drives
                    ' both the balance check and the fallback cash limit.
                    curBTemp = Rdt.Rows(0)("balancetemp").ToString()
                    Approverid = Rdt.Rows(0)("userid").ToString()
                    unitid = Rdt.Rows(0)("unitid").ToString()
                    BID = Rdt.Rows(0)("budgetid").ToString()

                End If

                ' The balance check runs first and the cash-limit policy check runs after it. When
                ' a policy row exists, the later check can add its own warning and disable Save,
                ' but it does not clear a balance shortfall.
                If sum > curBTemp Then
                    lblWarning.Text = getMessage("จำนวนเงินรวมในใบขอยืมเงินสดมากกว่างบคงเหลือประมาณการ")
                    lblWarning.Visible = True
                    btnSave.Enabled = False
                Else
                    lblWarning.Visible = False
                    btnSave.Enabled = True
                End If
                cashPo = objPolicy.GetCashPolicy

                If cashPo.Rows.Count > 0 Then
                    If cashPo.Rows(0)("useflag").ToString() = "1" Then
                        maxlimit = CDbl(cashPo.Rows(0)("MAXLIMIT").ToString())
                    Else
                        maxlimit = curBTemp
                    End If


                    If sum > maxlimit Then
                        lblWarning.Visible = True
                        btnSave.Enabled = False
                        lblWarning.Text = getMessage("วงเงินในการขอยืมเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                    End If
                End If
            End If

        Catch ex As Exception
            ' Clearing BudgetID on any failure makes btnSave_Click ask for a budget again, even if
            ' the dialog had already supplied an id.
            BudgetID = ""
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the checked resource row from both the grid and Rdt, then recomputes sum from the
    ''' remaining grid cells and reruns the balance and cash-limit checks.
    ''' </summary>
    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click


        Try

            Dim item As New ArrayList

            For Each dr As DataGridViewRow In dgvSuggestion.Rows
                If CBool(dr.Cells(0).Value) Then
                    item.Add(dr.Cells("Colacqbibid").Value.ToString)
                End If
            Next

            If item.Count = 0 Then
                MessageBox.Show(getMessage("เลือกรายการทรัพยากรที่ต้องการลบออกจากใบขอยืมเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim IndexNum As Integer = 0
            ' The checked row is the one removed. The grid click handler checks only the clicked
            ' row, so normally only one row is checked.
            For Each dr As DataGridViewRow In dgvSuggestion.Rows
                If CBool(dr.Cells(0).Value) Then
                    IndexNum = dr.Index
                    Exit For
                End If
            Next
            dgvSuggestion.Rows.RemoveAt(IndexNum)
            ' Removing the same index from Rdt depends on the grid and Rdt sharing the row order
            ' set by Load_resource.
            Rdt.Rows.RemoveAt(IndexNum) 'Remove resource in data table

            sum = 0
            If dgvSuggestion.Rows.Count > 0 Then
                For Each dr As DataGridViewRow In dgvSuggestion.Rows
                    ' Example: rows of 100.00 x 2 and 50.00 x 1 leave sum at 250.00.
                    sum = sum + (CDbl(dr.Cells("Colnetprice").Value.ToString) * CInt(dr.Cells("Colquantity").Value.ToString))
                Next

                lblAmount.Text = sum.ToString("#,##0.00")

                If sum > curBTemp Then
                    lblWarning.Text = getMessage("จำนวนเงินรวมในใบขอยืมเงินสดมากกว่างบคงเหลือประมาณการ")
                    lblWarning.Visible = True
                    btnSave.Enabled = False
                Else
                    lblWarning.Visible = False
                    btnSave.Enabled = True
                End If

                cashPo = objPolicy.GetCashPolicy

                If cashPo.Rows.Count > 0 Then
                    If cashPo.Rows(0)("useflag").ToString() = "1" Then
                        maxlimit = CDbl(cashPo.Rows(0)("MAXLIMIT").ToString())
                    Else
                        maxlimit = curBTemp
                    End If


                    If sum > maxlimit Then
                        lblWarning.Visible = True
                        btnSave.Enabled = False
                        lblWarning.Text = getMessage("วงเงินในการขอยืมเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                    End If
                End If
            Else
                ' With no rows left the total shows 0.00 and the warning and Save state are left
                ' as they were. btnSave_Click exits on an empty grid in any case.
                sum = 0
                lblAmount.Text = sum.ToString("#,##0.00")
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Retry tells the caller the form closed without saving.
        DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub

    Private Sub dgvSuggestion_Click(sender As Object, e As EventArgs) Handles dgvSuggestion.Click
        ' Clears every check mark and then checks only the clicked row. Because the clear runs
        ' first, the test below always sees False, so the clicked row ends up checked.
        If dgvSuggestion.RowCount > 0 Then
            For i As Integer = 0 To dgvSuggestion.RowCount - 1
                dgvSuggestion.Rows(i).Cells("ColCheck").Value = False
            Next
            If CBool(dgvSuggestion.CurrentRow.Cells("ColCheck").Value()) Then
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = False
            Else
                dgvSuggestion.CurrentRow.Cells("ColCheck").Value = True
            End If

        End If
    End Sub

    Private Sub btnPatron_Click(sender As Object, e As EventArgs) Handles btnPatron.Click
        ' The Patron module is loaded by reflection from the Patron folder beside the application.
        ' Its FrmPTSearch type must implement ItfPatronSearch, or no search form is shown.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") Then
            Dim Assem = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim AssemType = Assem.GetType(Assem.GetName().Name + ".FrmPTSearch")
            Dim pt = GetType(ItfPatronSearch).IsAssignableFrom(AssemType)
            If pt = True Then
                Dim objFrm As ItfPatronSearch = Activator.CreateInstance(AssemType)
                Dim objfrmItf As Form = objFrm.getForm
                ' Search type 2 is passed to the Patron search, and on OK the chosen member id
                ' replaces responsibleID.
                objFrm.sSearchType = 2
                If objfrmItf.ShowDialog = Windows.Forms.DialogResult.OK Then
                    responsibleID = objFrm.sMemberID
                End If
            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Runs on every path, so the name is refreshed from responsibleID whether or not it
        ' changed.
        txtResponse.Text = objClass.GetUserNameByMemberid(responsibleID)
    End Sub
End Class
