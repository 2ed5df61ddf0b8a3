' Builds a cash requisition from the acquisition items loaded for one acquisition item id and
' lists them in a grid with a running total. That total is checked against the cash policy limit
' and, once a budget is chosen, against the budget's temporary balance; these checks enable or
' disable Save. Several fields are shared across the handlers: sum, curBTemp, BudgetID, Rdt, List,
' ACQITEMList, INVID and fi. Saving must run in order: collect the bib ids, resolve them to item
' ids, generate INVID, upload any invoice file, then call Insert_Cash. Insert_Cash writes
' everything in one Oracle transaction, after which the requisition document is shown and its
' print flag stored.
Imports System.Windows.Forms
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Dates
Imports BelsaVik
Imports TreeGridView

Public Class FrmCreateCashRequistion
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfAcquisition
    ''' <summary>
    ''' Used as the second part of the error codes shown in message boxes, formatted as
    ''' "06.&lt;formID&gt;.&lt;step&gt;.1".
    ''' </summary>
    Dim formID As Integer = GlobalVar._FrmCreateCashRequistion
    ''' <summary>
    ''' Shared SQL buffer; each method overwrites it before building a statement.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Create Cash Requisition Form in Bibliography Management Project
    ''' </summary>
    ''' <remarks>Modifier 27102016</remarks>
    Dim _parentPanel As Panel

    Dim objResource As New Resource
    Dim objPolicy As New Policy
    Dim objBudget As New Budget
    Dim objDocclass As New AcqDocumentClass
    Dim objClass As New AcqClass
    Dim objCash As New Cash
    Dim objVendor As New Vendor
    ''' <summary>
    ''' Stays empty until a budget is chosen. btnSave_Click refuses to save while it is empty, and a
    ''' failure in btnSelectBudget_Click resets it to empty.
    ''' </summary>
    Dim BudgetID As String = ""
    ''' <summary>
    ''' Temporary balance of the chosen budget; it stays 0 until a budget is picked.
    ''' </summary>
    Dim curBTemp As Double = 0.0
    ''' <summary>
    ''' Sum of netprice × qty over the grid rows. Load_resource only adds to it, while tsbDel_Click
    ''' recomputes it from the grid.
    ''' </summary>
    Dim sum As Double = 0.0
    ''' <summary>
    ''' Rows shown in dgvSuggestion, kept index-aligned with the grid rows because tsbDel_Click
    ''' removes the same index from both.
    ''' </summary>
    Dim Rdt As New DataTable
    Dim Approverid As String = ""
    ''' <summary>
    ''' Generated just before Insert_Cash; it names both the uploaded invoice file and the invoice
    ''' row.
    ''' </summary>
    Dim INVID As String = ""
    ''' <summary>
    ''' Holds the acqbibid of every grid row and is filled by Select_ACQBIBIDList.
    ''' </summary>
    Dim List As New ArrayList
    ''' <summary>
    ''' Acquisition item ids resolved from List in btnSave_Click; Insert_Cash writes one set of rows
    ''' per entry.
    ''' </summary>
    Dim ACQITEMList As New ArrayList
    Dim ACQBIBList As String = ""
    Dim responsibleID As String = ""
    ''' <summary>
    ''' Assigned only when the chosen invoice file exists at save time.
    ''' </summary>
    Dim fi As System.IO.FileInfo
    ''' <summary>
    ''' UnitID and BID come from the chosen budget row and are passed to INSERT_TRANSACTION for each
    ''' item.
    ''' </summary>
    Dim UnitID As String = ""
    Dim BID As String = ""
    ''' <summary>
    ''' Per-request cap: NORMALLIMIT when the policy useflag is "1", otherwise curBTemp.
    ''' </summary>
    Dim maxlimit As Double = 0
    ''' <summary>
    ''' Cash policy table; only its first row is read.
    ''' </summary>
    Dim cashPo As New DataTable

    ''' <summary>
    ''' Returns the form itself so a host can show it through ItfAcquisition.
    ''' </summary>
    Public ReadOnly Property getForm() As System.Windows.Forms.Form Implements BelsaVik.ItfAcquisition.getForm
        Get
            Return Me
        End Get
    End Property

    Public WriteOnly Property ParentPanel() As Panel Implements BelsaVik.ItfAcquisition.ParentPanel
        Set(ByVal value As Panel)
            _parentPanel = value
        End Set
    End Property


    ''' <summary>
    ''' The responsible officer defaults to the logged-in user. Vendors load before the items, and
    ''' the item query uses acqitemid.
    ''' </summary>
    Public Sub New(ByVal acqitemid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtResponse.Text = objClass.GetUserNameByOfficerid(BelsaVik.Member.Users.UserID)
        ' btnPatron_Click may replace this with the member chosen in the search form.
        responsibleID = objClass.GetMemberidByOfficerid(BelsaVik.Member.Users.UserID)
        Load_Vendor()
        Load_resource(acqitemid)
    End Sub

    ''' <summary>
    ''' Binds the vendor combo. If the query returns nothing, the method exits and leaves the combo
    ''' as it was. It is called again after a vendor is added.
    ''' </summary>
    Private Sub Load_Vendor()
        Try
            Dim dt As New DataTable
            Dim objDb As New DbExecute

            ' All four filters are passed as empty strings.
            strSQL = objVendor.QueryVendor("", "", "", "")
            dt = objDb.GetRows(strSQL)

            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
            cmbVendor.DataSource = dt
            cmbVendor.DisplayMember = dt.Columns("VDNAME").ToString
            cmbVendor.ValueMember = dt.Columns("VDID").ToString
            ' Selects the first vendor whenever any vendor loads; btnSave_Click still checks for
            ' -1 in case none loaded.
            cmbVendor.SelectedIndex = 0

        Catch ex As Exception
            ' Step 1 of the error code, for example "06.<formID>.1.1".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


    Private Sub Load_resource(ByVal acqitemid As String)
        Try
            ' The CRTID is generated once at load and reused for the requisition, its links, its
            ' items and the document query.
            txtCRTID.Text = objCash.Gen_CRTID
            Rdt = objResource.QueryAcqItemByACQITEMIDCount("7", acqitemid)
            If Rdt Is Nothing OrElse Rdt.Rows.Count = 0 Then
                dgvSuggestion.Rows.Clear()
            Else
                dgvSuggestion.Rows.Clear()
                With Rdt
                    For i As Integer = 0 To .Rows.Count - 1
                        ' A blank netprice is written back into Rdt as "0.00" so the CDbl calls
                        ' below can parse it, and the row then counts as zero.
                        If .Rows(i)("netprice").ToString = "" Then .Rows(i)("netprice") = "0.00"
                        ' The check cell starts as "False". The last cell is qty × netprice, so
                        ' qty 3 at 250.50 shows "751.50".
                        dgvSuggestion.Rows.Add(CStr(False), (i + 1).ToString, .Rows(i)("acqbibid").ToString, .Rows(i)("itemTitle").ToString, .Rows(i)("ISBN").ToString, .Rows(i)("VDNAME").ToString, .Rows(i)("year").ToString, .Rows(i)("edition").ToString, CDbl(.Rows(i)("price").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("discount").ToString).ToString("#,##0.00"), CDbl(.Rows(i)("netprice").ToString).ToString("#,##0.00"), .Rows(i)("qty").ToString, (CInt(.Rows(i)("qty").ToString) * CDbl(.Rows(i)("netprice").ToString)).ToString("#,##0.00"))
                        ' Rows of 751.50 and 100.00 give a sum of 851.50.
                        sum += CDbl(.Rows(i)("netprice").ToString) * CInt(.Rows(i)("qty").ToString)
                    Next
                    lblAmount.Text = sum.ToString("#,##0.00")

                    ' The same limit check is repeated in btnSelectBudget_Click and tsbDel_Click.
                    cashPo = objPolicy.GetCashPolicy

                    ''---check condition of normal limit
                    If cashPo.Rows.Count > 0 Then
                        If cashPo.Rows(0)("useflag").ToString = "1" Then
                            maxlimit = CDbl(cashPo.Rows(0)("NORMALLIMIT").ToString)
                        Else
                            ' No budget is chosen yet at this point, so curBTemp is 0 and any
                            ' positive sum exceeds the limit.
                            maxlimit = curBTemp
                        End If
                        ' With NORMALLIMIT 5000, a sum of 851.50 enables Save; a sum of 6000
                        ' disables Save and shows the warning with "5,000.00".
                        If sum > maxlimit Then
                            lblWarning.Visible = True
                            btnSave.Enabled = False
                            lblWarning.Text = getMessage("วงเงินในการขอเบิกเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                        Else
                            lblWarning.Visible = False
                            btnSave.Enabled = True
                        End If

                    End If
                End With
            End If

        Catch ex As Exception
            ' Step 2 of the error code.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 2, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the acqbibid of every row, checked or not, into List and joins them with commas, so
    ''' "11" and "12" become "11,12".
    ''' </summary>
    Private Sub Select_ACQBIBIDList()
        List = New ArrayList
        For Each objColumn As DataGridViewRow In dgvSuggestion.Rows
            List.Add(objColumn.Cells("Colacqbibid").Value.ToString)
        Next
        ' An empty grid leaves ACQBIBList unchanged; btnSave_Click already exits earlier when the
        ' grid is empty.
        If List.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ACQBIBList = ""
        For Each objREportID As String In List
            ACQBIBList &= objREportID.ToString & ","
        Next
        ' Mid drops the trailing comma.
        ACQBIBList = Mid(ACQBIBList, 1, Len(ACQBIBList) - 1)
    End Sub

    ''' <summary>
    ''' Every statement runs on one command inside one transaction, so any failure rolls back all of
    ''' them. The function returns True after a commit and False after a rollback; if OpenConn
    ''' fails, it reaches its end and returns False by default.
    ''' </summary>
    Private Function Insert_Cash() As Boolean

        Dim DbComm As OracleCommand
        Dim DbTrans As OracleTransaction
        ' Date and time are taken from the server rather than the client clock.
        Dim tmpDate = DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim time = objClass.GetServerTime
        Dim DbConn As New DbExecute

        If DbConn.OpenConn(Nothing) = True Then
            DbComm = DbConn.Conn.CreateCommand()
            ' The transaction is begun on the same connection the command uses.
            DbTrans = DbConn.Conn.BeginTransaction()
            DbComm.Transaction = DbTrans
            Try
                strSQL = "INSERT INTO lib_acqcashrequistion(CRTID,CRTCREATEDATE,CRTCREATETIME,"
                strSQL &= " CRTSTATUS,TOTALREQUIST"
                strSQL &= " ,PRINTFLAG,SENDMAILFLAG,CREATEOFFICER,"
                strSQL &= " RESPONSIBLE,APPROVER,UPID,CRTREASON)"
                strSQL &= " Values( "
                strSQL &= " " & txtCRTID.Text
                strSQL &= " ,:CRTCREATEDATE"
                strSQL &= " ,:CRTCREATETIME"
                strSQL &= " ,0"
                ' Grouping commas are stripped from the label, so "1,851.50" is inserted as
                ' 1851.50.
                strSQL &= " ," & Replace(lblAmount.Text, ",", "")
                ' PRINTFLAG and SENDMAILFLAG start at 0; printflag is updated after the document
                ' dialog.
                strSQL &= " ,0 , 0"
                strSQL &= " ,:CREATEOFFICER"
                strSQL &= " ,:RESPONSIBLE"
                strSQL &= " ,:APPROVER"
                strSQL &= " ,:UPID" '--2016/03/01

                strSQL &= " ,:CRTREASON)"


                DbComm.CommandText = strSQL
                DbComm.Parameters.Add(New OracleParameter("CRTCREATEDATE", CStr(tmpDate)))
                DbComm.Parameters.Add(New OracleParameter("CRTCREATETIME", CStr(time)))
                DbComm.Parameters.Add(New OracleParameter("CREATEOFFICER", CStr(BelsaVik.Member.Users.UserID)))
                DbComm.Parameters.Add(New OracleParameter("RESPONSIBLE", responsibleID))
                DbComm.Parameters.Add(New OracleParameter("APPROVER", Approverid))
                DbComm.Parameters.Add(New OracleParameter("UPID", BudgetID))
                DbComm.Parameters.Add(New OracleParameter("CRTREASON", txtReason.Text))
                DbComm.ExecuteNonQuery()
                ' Parameters are cleared after each statement because the next statement binds
                ' different names.
                DbComm.Parameters.Clear()

                'add tmp invoice
                strSQL = "INSERT INTO LIB_ACQINVOICE(INVID,INVCODE,INVDATE"
                ' The PICTUREPATH column, its placeholder and its parameter all depend on this
                ' same test, so they stay in step.
                If txtInvoicePath.TextLength <> 0 Then
                    strSQL &= ",PICTUREPATH"
                End If
                strSQL &= ",VDID)"
                strSQL &= " Values("
                strSQL &= "  " & INVID
                strSQL &= " , :INVCODE"
                strSQL &= " , :INVDATE"
                If txtInvoicePath.TextLength <> 0 Then
                    strSQL &= " , :PICTUREPATH"
                End If
                strSQL &= " , :VDID)"

                DbComm.CommandText = strSQL
                DbComm.Parameters.Add(New OracleParameter("INVCODE", txtInvoice.Text))
                DbComm.Parameters.Add(New OracleParameter("INVDATE", Format(dtpINVDate.Value, "yyyMMdd")))
                If txtInvoicePath.TextLength <> 0 Then
                    ' The stored name matches the uploaded file, so INVID 123 with ".jpg" becomes
                    ' "123.jpg".
                    DbComm.Parameters.Add(New OracleParameter("PICTUREPATH", INVID & fi.Extension))
                End If
                ' SelectedValue holds VDID, as set by the binding in Load_Vendor.
                DbComm.Parameters.Add(New OracleParameter("VDID", cmbVendor.SelectedValue.ToString))
                DbComm.ExecuteNonQuery()
                DbComm.Parameters.Clear()

                strSQL = " INSERT INTO LIB_ACQLINKCRTINVC(CRTID,INVID)"
                strSQL &= " values(" & txtCRTID.Text & ", " & INVID & ")"
                DbComm.CommandText = strSQL
                ' Runs with no parameters, because they were cleared above.
                DbComm.ExecuteNonQuery()

                ' For each item: insert a requisition item row, update the item, update its status
                ' through objResource, insert a transaction and update the budget balance, all on
                ' DbComm.
                For Each objID As String In ACQITEMList
                    strSQL = "INSERT INTO LIB_ACQCASHREQUISTIONITEM(CRTID,ACQITEMID)"
                    strSQL &= " Values("
                    strSQL &= "" & txtCRTID.Text & ""
                    strSQL &= "," & objID.ToString & ""
                    strSQL &= ")"

                    DbComm.CommandText = strSQL
                    DbComm.ExecuteNonQuery()


                    strSQL = "UPDATE LIB_ACQITEM SET"
                    strSQL &= " PROCESSID=702"
                    strSQL &= ",VDID=:VDID"
                    strSQL &= ",UPID=:UPID"
                    strSQL &= ",itemstatus=13"
                    strSQL &= " where acqitemid = " & objID.ToString & ""

                    DbComm.CommandText = strSQL
                    DbComm.Parameters.Add(New OracleParameter("VDID", cmbVendor.SelectedValue.ToString))
                    DbComm.Parameters.Add(New OracleParameter("UPID", BudgetID))
                    DbComm.ExecuteNonQuery()
                    ' Cleared before DbComm is handed to the objResource and objPolicy calls
                    ' below.
                    DbComm.Parameters.Clear()

                    '--cashtransaction 2016/02/25
                    objResource.UpdateAcqItemStatusWithComm(objID.ToString, 13, DbComm)
                    Dim dtA As New DataTable
                    ' Reads through the same command, inside the open transaction, and takes
                    ' netprice from the first returned row.
                    dtA = objResource.QueryAcqItemByACQITEMIDwithCommNotUPID(999, objID.ToString, DbComm)
                    '--20190817
                    strSQL = objPolicy.INSERT_TRANSACTION(objID.ToString, UnitID, BID, CDbl(dtA.Rows(0)("netprice").ToString), "9", txtCRTID.Text, "ตัดงบประมาณประมาณการ", DbComm, BudgetID, False)
                    ''--------------20190817
                    DbComm.CommandText = strSQL
                    DbComm.ExecuteNonQuery()

                    ' UpdateBalance also returns SQL. It runs once per item with that item's
                    ' netprice and "temp", so the budget changes by each item's netprice in turn.
                    strSQL = objPolicy.UpdateBalance(BudgetID, CDbl(dtA.Rows(0)("netprice").ToString), "temp", DbComm)
                    DbComm.CommandText = strSQL
                    DbComm.ExecuteNonQuery()

                Next
                ' The Finally block calls CloseConn again after this close.
                DbTrans.Commit()
                DbConn.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                ' Rollback undoes every statement, including those for items processed earlier in
                ' the loop.
                DbTrans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 3, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                DbConn.CloseConn(Nothing)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Checks run in order: non-empty grid, vendor, invoice number, reason, budget. Each failure
    ''' focuses the missing input and exits before the confirmation prompt.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dgvSuggestion.Rows.Count = 0 Then Exit Sub
        If cmbVendor.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดระบุตัวแทนจำหน่าย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbVendor.Select()
            Exit Sub
        End If

        If txtInvoice.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุเลขที่ใบเสร็จ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtInvoice.Select()
            Exit Sub
        End If

        If txtReason.Text = "" Then
            MessageBox.Show(getMessage("โปรดระบุเหตุผลในการขอเบิกเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReason.Select()
            Exit Sub
        End If

        If BudgetID = "" Then
            MessageBox.Show(getMessage("โปรดระบุงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnSelectBudget.Select()
            Exit Sub
        End If


        If MessageBox.Show(getMessage("ยืนยันการบันทึกใบขอเบิกเงินสดหรือไม่"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor

            ' Must run before the loop below, which reads List.
            Select_ACQBIBIDList()
            Dim tmp As New DataTable

            Dim acqbibss As String = ""

            '---- Add ACQITEMID---
            ACQITEMList.Clear()

            ' Finds each acqbibid's row in Rdt and queries that bib's acquisition items; one bib
            ' can add several acqitemids.
            For Each objbibid As Object In List
                tmp = New DataTable
                Dim sql As String = "acqbibid = " & objbibid.ToString & ""
                ' The filter is built as text, for example "acqbibid = 11", and only the first
                ' match is used.
                Dim dr As DataRow() = Rdt.Select(sql)

                tmp = objResource.QueryAcqItemIDFromAcqBibID("7", dr(0)("acqbibid").ToString, "", "", "")
                For U As Integer = 0 To tmp.Rows.Count - 1
                    ACQITEMList.Add(tmp.Rows(U)("acqitemid").ToString)
                Next
            Next

            acqbibss = ""
            For Each objAcqitemid As String In ACQITEMList
                acqbibss &= objAcqitemid.ToString & ","
            Next
            acqbibss = Mid(acqbibss, 1, Len(acqbibss) - 1)
            ' need gen invoice id first  ---

            Dim path As String = ""
            ' INVID is generated before the upload so the file name and the invoice row share it.
            INVID = objCash.Gen_INVOICEID()

            Dim tmpDT As New DataTable
            ' Only the first row is read, for the credentials and the "Full" base address.
            tmpDT = objClass.loadFtpPath()

            path = txtInvoicePath.Text
            If path.Trim <> "" Then
                ' The file goes to the base address + "/invoice/" + INVID + extension, and only if
                ' it exists.
                If System.IO.File.Exists(path.Trim) = True Then
                    fi = New System.IO.FileInfo(path)
                    Dim wc As New Net.WebClient()
                    wc.Credentials = New Net.NetworkCredential(tmpDT.Rows(0)("picusername").ToString, tmpDT.Rows(0)("picpassword").ToString)
                    wc.UploadFile(tmpDT.Rows(0)("Full").ToString & "/invoice/" & INVID & fi.Extension, path)
                End If
            End If

            ' When Insert_Cash returns False, the form stays open and only the cursor is reset
            ' below.
            If Insert_Cash() = True Then

                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim db As New DbExecute
                Dim crtid As String = ""

                crtid = txtCRTID.Text


                Dim dt As New DataTable
                ' Culture "en" selects the English template; any other culture selects the Thai
                ' one.
                If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                    dt = objDocclass.GetDocument("requishion", "requishion-EN", True, crtid, "", 0, "", acqSort.Defaultvalue)
                Else
                    dt = objDocclass.GetDocument("requishion", "requishion-TH", True, crtid, "", 0, "", acqSort.Defaultvalue)
                End If

                '-------------10102017 show report ------------------------

                Dim ff As New FrmShowDocument(dt, FrmShowDocument.Doc.crt)

                ' The print status is saved only when the document dialog returns OK. A failure
                ' here shows step 4, but the requisition is already committed.
                If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        strSQL = "update LIB_ACQCASHREQUISTION set"
                        strSQL &= " printflag=" & ff._PrintStatus
                        strSQL &= " where CRTID='" & crtid & "'"
                        db.Execute(strSQL)


                    Catch ex As Exception
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 4, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If

                Me.Cursor = Cursors.Default '-------------------

                ' OK tells the caller a requisition was saved; btnClose_Click returns Retry
                ' instead.
                Me.DialogResult = Windows.Forms.DialogResult.OK

                Me.Close()

            End If
            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Reloading the vendors resets the selection to the first vendor.
    ''' </summary>
    Private Sub btnAddVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVendor.Click
        Dim frm As New FrmAddVendor(True, False, False, False, True, False)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Load_Vendor()
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen UPID, then fills the budget fields and the approver from the budget row
    ''' before rechecking sum.
    ''' </summary>
    Private Sub btnSelectBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectBudget.Click

        Try
            Dim frm As New DlgSelectBudget2(objPolicy.QueryCurBudgetYear, False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                BudgetID = frm._UPID

                Dim dt As New DataTable

                dt = objBudget.QueryBudgetNamebyUpid(BudgetID, "")
                ' With no row, BudgetID is already updated but the other budget fields keep their
                ' previous values.
                If dt.Rows.Count > 0 Then
                    txtBName.Text = dt.Rows(0)("unitnamethai").ToString
                    txtApprover.Text = objClass.GetUserNameByMemberid(dt.Rows(0)("userid").ToString)
                    txtBalance.Text = CDbl(dt.Rows(0)("balance").ToString).ToString("#,##0.00")
                    txtBalancetemp.Text = CDbl(dt.Rows(0)("balancetemp").ToString).ToString("#,##0.00")
                    ' Later checks, including tsbDel_Click, compare against this value.
                    curBTemp = CDbl(dt.Rows(0)("balancetemp").ToString)
                    Approverid = dt.Rows(0)("userid").ToString
                    UnitID = dt.Rows(0)("unitid").ToString
                    BID = dt.Rows(0)("budgetid").ToString
                End If


                ' A sum of 851.50 against a temporary balance of 500.00 disables Save.
                If sum > curBTemp Then
                    lblWarning.Text = getMessage("จำนวนเงินรวมในใบขอเบิกเงินสดมากกว่างบประมาณคงเหลือประมาณการ")
                    lblWarning.Visible = True
                    btnSave.Enabled = False
                Else
                    lblWarning.Visible = False
                    btnSave.Enabled = True
                End If
                ' This limit check runs after the balance check and may set lblWarning and btnSave
                ' again, but it does not re-enable Save when the balance check failed.
                cashPo = objPolicy.GetCashPolicy

                ''---check condition of normal limit
                If cashPo.Rows.Count > 0 Then
                    If cashPo.Rows(0)("useflag").ToString = "1" Then
                        maxlimit = CDbl(cashPo.Rows(0)("NORMALLIMIT").ToString)
                    Else
                        maxlimit = curBTemp
                    End If
                    If sum > maxlimit Then
                        lblWarning.Visible = True
                        btnSave.Enabled = False
                        lblWarning.Text = getMessage("วงเงินในการขอเบิกเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                    End If
                End If


            End If

        Catch ex As Exception
            ' Clearing BudgetID blocks saving until a budget is chosen again.
            BudgetID = ""
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' The local List shadows the field. del ends at the index of the last checked row.
    ''' </summary>
    Private Sub tsbDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDel.Click
        Try
            Dim List As New ArrayList
            Dim del As Integer = 0
            For Each obj As DataGridViewRow In dgvSuggestion.Rows
                If CBool(obj.Cells(0).Value) = True Then
                    List.Add(obj.Cells("Colacqbibid").Value.ToString)
                    del = obj.Index
                End If
            Next
            If List.Count = 0 Then
                MessageBox.Show(getMessage("เลือกรายการทรัพยากรที่ต้องการลบออกจากใบขอเบิกเงินสด"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Removes the checked row. dgvSuggestion_Click leaves only the clicked row checked.
            dgvSuggestion.Rows.RemoveAt(del)
            ' Removing the same index from Rdt keeps it aligned with the grid for the lookups in
            ' btnSave_Click.
            Rdt.Rows.RemoveAt(del)
            sum = 0.0
            If dgvSuggestion.Rows.Count > 0 Then
                For Each row As DataGridViewRow In dgvSuggestion.Rows
                    ' The sum is recomputed from the ColPRICE and Colquantity cells of the
                    ' remaining rows.
                    sum += CDbl(row.Cells("ColPRICE").Value.ToString) * CInt(row.Cells("Colquantity").Value.ToString)
                Next
                lblAmount.Text = sum.ToString("#,##0.00")
                If sum > curBTemp Then
                    lblWarning.Text = getMessage("จำนวนเงินรวมในใบขอเบิกเงินสดมากกว่างบประมาณคงเหลือประมาณการ")
                    lblWarning.Visible = True
                    btnSave.Enabled = False
                Else
                    lblWarning.Visible = False
                    btnSave.Enabled = True
                End If

                cashPo = objPolicy.GetCashPolicy

                ''---check condition of normal limit
                If cashPo.Rows.Count > 0 Then
                    If cashPo.Rows(0)("useflag").ToString = "1" Then
                        maxlimit = CDbl(cashPo.Rows(0)("NORMALLIMIT").ToString)
                    Else
                        maxlimit = curBTemp
                    End If
                    If sum > maxlimit Then
                        lblWarning.Visible = True
                        btnSave.Enabled = False
                        lblWarning.Text = getMessage("วงเงินในการขอเบิกเงินสดในแต่ละครั้ง ไม่เกิน {0} บาท", maxlimit.ToString("#,##0.00"))
                    End If
                End If
            Else
                ' On an empty grid only the total resets to 0.00; btnSave_Click exits on an empty
                ' grid anyway.
                sum = 0.0
                lblAmount.Text = sum.ToString("#,##0.00")
            End If

        Catch ex As Exception
            ' Any error disables Save.
            btnSave.Enabled = False
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Retry distinguishes closing without saving from the OK returned after a save.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every check is cleared first, so the test below always reads False and only the current row
    ''' ends up checked.
    ''' </summary>
    Private Sub dgvSuggestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSuggestion.Click
        If dgvSuggestion.RowCount > 0 Then
            For i As Integer = 0 To dgvSuggestion.RowCount - 1
                dgvSuggestion.Rows(i).Cells("ColCheck").Value = False
            Next
            With dgvSuggestion
                If CBool(.CurrentRow.Cells("ColCheck").Value) = True Then
                    .CurrentRow.Cells("ColCheck").Value = False
                Else
                    .CurrentRow.Cells("ColCheck").Value = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Allows control characters (0–31), comma (44), period (46), digits (48–57) and DEL (127);
    ''' every other key is swallowed.
    ''' </summary>
    Private Sub txtTax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Keys As Integer = Asc(e.KeyChar)
        Select Case Keys
            Case 0 To 31, 44, 46, 48 To 57, 127
            Case Else
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Loads an assembly from a subfolder of the application directory at runtime and looks for
    ''' FrmPTSearch in its root namespace. The form is created only if it implements
    ''' ItfPatronSearch, and the chosen member id is kept on OK.
    ''' </summary>
    Private Sub btnPatron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatron.Click

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Patron\Patron.exe") = True Then
            Dim TmpAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
            Dim ItfType As Type = TmpAssembly.GetType(TmpAssembly.GetName().Name + ".FrmPTSearch")

            If GetType(ItfPatronSearch).IsAssignableFrom(ItfType) Then
                Dim frm As ItfPatronSearch = CType(Activator.CreateInstance(ItfType), ItfPatronSearch)
                Dim frmm As Form = frm.getForm

                frm.sSearchType = 2 'ค้นหาโดย member_type=2 == ค้นหาเฉพาะบุคลากร
                If frmm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    responsibleID = frm.sMemberID
                End If

            End If
        Else
            MessageBox.Show("The system does not support the Patron module.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' The name is refreshed on every path, including cancel and a missing assembly, so it
        ' shows the current responsibleID.
        txtResponse.Text = objClass.GetUserNameByMemberid(responsibleID)

    End Sub

    ''' <summary>
    ''' Only records the path; the upload happens during save.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If dlgOpenfile.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtInvoicePath.Text = dlgOpenfile.FileName
        End If
    End Sub

End Class
