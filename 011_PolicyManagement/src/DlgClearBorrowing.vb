' Shows the previous budget year's borrowings between budget units for the current unit and lets
' the user repay selected loans into the current budget year. The constructor sets the previous
' budget id to the current one minus one. It then fills the grid from BorrowingDetail and shows
' the unit policy's name and allocated amount. On save, the checked rows are validated, and
' ClearBorrowing runs one Oracle transaction per checked row. That transaction takes the repayment
' off the borrower's balance, adds it to the lender's amount and balance, logs a pair of
' transactions and updates the borrowing record. Grid handlers keep the select-all checkbox in
' step with the row checkboxes and reformat the repayment column.
Imports Oracle.ManagedDataAccess.Client

Public Class DlgClearBorrowing
    Private Const FormID As Integer = 136
    ''' <summary>
    ''' Shared by every method that builds SQL; each one overwrites it before use, so its value
    ''' between calls carries no meaning.
    ''' </summary>
    Dim strSQL As String = ""
    Private _curBudgetid As String = ""
    Private _curUnitid As String = ""
    ''' <summary>
    ''' Running total built by Load_BorrowDetail from the amounts of the rows it adds to the grid;
    ''' ClearBorrowing1 declares a local of the same name that shadows this field.
    ''' </summary>
    Dim sumBorrow As Double = 0
    ''' <summary>
    ''' Previous budget year's id, derived in the constructor; borrowing rows and the upid-to-unitid
    ''' lookups use it, while every balance update targets _curBudgetid.
    ''' </summary>
    Dim oldBudgetid As Integer
    Dim objPolicy As New AcqPolicy
    ''' <summary>
    ''' Lender upids of the checked rows, rebuilt by SelectList; btnSave_Click only looks at its
    ''' count.
    ''' </summary>
    Dim list As New ArrayList

    ''' <summary>
    ''' The order matters: oldBudgetid must be set before Load_BorrowDetail runs because every
    ''' lookup there filters on it. For example, curBudgetid "12" gives oldBudgetid 11; a
    ''' non-numeric id makes CInt throw out of the constructor.
    ''' </summary>
    Public Sub New(ByVal curBudgetid As String, ByVal curUnitid As String, ByVal curUpid As String)
        InitializeComponent()
        _curBudgetid = curBudgetid
        _curUnitid = curUnitid
        oldBudgetid = CInt(_curBudgetid) - 1
        Load_BorrowDetail()
        Dim objDB As New BelsaVik.Database.DbExecute
        lblname.Text = objPolicy.GetBudgetName(curUpid)
        ' curUpid is concatenated into the SQL; the amount is shown with two decimals, so 150000
        ' appears as "150,000.00" followed by the currency word.
        strSQL = "select amount from lib_acqunitpolicy where upid=" & curUpid & ""
        lblamount.Text = getMessage("{0} บาท", CDbl(objDB.GetResult(strSQL)).ToString("#,##0.00"))
    End Sub

    ''' <summary>
    ''' Each borrowing row names its lender and borrower by previous-year upid. For the lender, the
    ''' unit is looked up in the previous year, and that same unit's current-year policy row
    ''' (copyflag=1) is then read. A row is added to the grid only when that current-year row has no
    ''' repayment recorded, with the borrowed amount placed in two columns so the repayment defaults
    ''' to the full loan.
    ''' </summary>
    Private Sub Load_BorrowDetail()
        Try
            Dim objDB As New BelsaVik.Database.DbExecute

            Dim dt As New DataTable
            Dim recborrmoney As Double = 0
            Dim dtOut As New DataTable
            Dim sUpid As String = ""
            Dim rUpid As String = ""

            dt = objPolicy.BorrowingDetail(oldBudgetid, _curUnitid)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                sumBorrow = 0
            Else
                ' All rows come from the same oldBudgetid, so the first row's year labels the
                ' group box.
                grbBorrow.Text = getMessage("รายละเอียดการยืมงบประมาณในปีงบประมาณ {0}", dt.Rows(0)("year").ToString)
                ' Clearing first keeps a reload from appending duplicate rows.
                dgvBorrow.Rows.Clear()

                For i As Integer = 0 To dt.Rows.Count - 1
                    sUpid = dt.Rows(i)("lender").ToString
                    rUpid = dt.Rows(i)("borrower").ToString
                    Dim strUnitid As String = ""
                    ' If the lender upid has no previous-year row, strUnitid stays empty, the next
                    ' SQL ends in "u.unitid=", and the failing query lands in the Catch below.
                    strSQL = "select uc.unitid from lib_acqunitpolicy uc where uc.budgetid=" & oldBudgetid & ""
                    strSQL &= " and uc.upid=" & sUpid & ""
                    strUnitid = objDB.GetResult(strSQL)
                    'lender
                    strSQL = "select u.*,uc.*,b.*"
                    strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                    strSQL &= " where u.unitid = uc.unitid"
                    strSQL &= " and uc.budgetid=b.budgetid"
                    strSQL &= " and u.unitid=" & strUnitid
                    strSQL &= " and b.budgetid=" & _curBudgetid
                    strSQL &= " and b.copyflag=1"
                    dtOut = objDB.GetRows(strSQL)


                    ' An empty recborrmoney is treated as no repayment yet; Rows(0) throws into
                    ' the Catch when the unit has no current-year row.
                    If dtOut.Rows(0)("recborrmoney").ToString = "" Then
                        recborrmoney = 0
                    Else
                        recborrmoney = CDbl(dtOut.Rows(0)("recborrmoney").ToString)
                    End If

                    ' Rows whose lender already shows a repayment are hidden and also reset the
                    ' running total. For example, 5,000 and 3,000 with no repayment give 8,000,
                    ' but a third lender with recborrmoney 1,000 sets sumBorrow back to 0.
                    If recborrmoney = 0 Then
                        dgvBorrow.Rows.Add(CStr(False),
                                           (i + 1).ToString,
                                           objPolicy.GetBudgetName(dt.Rows(i)("borrower").ToString),
                                           objPolicy.GetBudgetName(dt.Rows(i)("lender").ToString),
                                           CDbl(dt.Rows(i)("bramount").ToString).ToString("#,##0.00"),
                                           CDbl(dt.Rows(i)("bramount").ToString).ToString("#,##0.00"),
                                           dt.Rows(i)("borrower").ToString,
                                           dt.Rows(i)("lender").ToString)
                        sumBorrow += CDbl(dt.Rows(i)("bramount").ToString)
                    Else
                        sumBorrow = 0
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns Retry, while a successful save returns OK, so the caller can tell the two
        ' apart.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False at the first invalid repayment or failed row, and True after all checked rows
    ''' are processed. Each row commits in its own transaction, so rows committed before a failure
    ''' stay committed. Despite the prefixes, the l variables hold the borrower and the b variables
    ''' hold the lender.
    ''' </summary>
    Private Function ClearBorrowing() As Boolean
        Try
            Dim lDt As New DataTable 'borrower
            Dim lUp As String = ""
            Dim lUnit As String = ""
            Dim lUnitCode As String = ""
            Dim lamount As Double = 0
            Dim lbalance As Double = 0
            Dim lbalancetemp As Double = 0
            Dim lbalanceCal As Double = 0
            Dim lbalancetempCal As Double = 0
            Dim bDt As New DataTable 'lender
            Dim bUp As String = ""
            Dim bUnit As String = ""
            Dim bUnitCode As String = ""
            Dim bamount As Double = 0
            Dim bbalance As Double = 0
            Dim bbalancetemp As Double = 0
            Dim bamountCal As Double = 0
            Dim bbalanceCal As Double = 0
            Dim bbalancetempCal As Double = 0
            Dim recborrmoney As Double = 0
            Dim objDB As New BelsaVik.Database.DbExecute
            Dim bramount As Double = 0
            Dim bramountCal As Double = 0
            Dim rUpid As String = ""
            Dim sUpid As String = ""

            For Each dr As DataGridViewRow In dgvBorrow.Rows
                If dr.Cells("Colcheck").Value = True Then
                    bramount = CDbl(dr.Cells("Colpay").Value.ToString)
                    bramountCal = CDbl(dr.Cells("Colboramount").Value.ToString)
                    ' Colpay holds the repayment and Colboramount the borrowed amount. With a loan
                    ' of 5,000.00, a repayment of 6,000 or -1 is rejected, while 0 passes.
                    If bramount < 0 OrElse bramount > bramountCal Then
                        MessageBox.Show(getMessage("รายการที่ {0} จำนวนเงินคืนไม่ถูกต้อง", dr.Cells("Colno").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                    rUpid = dr.Cells("Colborrower").Value.ToString
                    sUpid = dr.Cells("Collender").Value.ToString

                    ' When OpenConn returns False, the row is skipped without a message and the
                    ' function can still end with True.
                    If objDB.OpenConn Then
                        Dim frmcmd As OracleCommand = objDB.Conn.CreateCommand
                        Dim frmTrans As OracleTransaction = objDB.Conn.BeginTransaction
                        frmcmd.Transaction = frmTrans
                        Try

                        'records of borrower
                        Dim strUnitid As String = ""
                        strSQL = "select uc.unitid from lib_acqunitpolicy uc where uc.budgetid=:p0"
                        strSQL &= " and uc.upid=:p1"
                        ' rUpid is the borrower's previous-year upid; a missing row leaves
                        ' strUnitid empty, so the next Fill returns no rows and Rows(0) throws
                        ' into the inner Catch, which rolls back.
                        Dim dr_out As OracleDataReader = BuildCommand(frmcmd, strSQL, oldBudgetid, rUpid).ExecuteReader
                        If dr_out.HasRows Then
                            dr_out.Read()
                            strUnitid = dr_out("unitid").ToString
                        End If
                        dr_out.Close()

                        'borrower
                        strSQL = "select u.*,uc.*,b.*"
                        strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                        strSQL &= " where u.unitid = uc.unitid"
                        strSQL &= " and uc.budgetid=b.budgetid"
                        strSQL &= " and u.unitid=:p0"
                        strSQL &= " and b.budgetid=:p1"
                        strSQL &= " and b.copyflag=1"
                        Dim ada As New OracleDataAdapter(BuildCommand(frmcmd, strSQL, strUnitid, _curBudgetid))
                        ' lDt outlives the loop and Fill appends, so without Clear a later checked
                        ' row would still read the first row's data at Rows(0).
                        lDt.Clear()
                        ada.Fill(lDt)
                        lUp = lDt.Rows(0)("upid").ToString
                        lUnit = lDt.Rows(0)("unitid").ToString
                        lUnitCode = lDt.Rows(0)("unitcode").ToString
                        lamount = CDbl(lDt.Rows(0)("amount").ToString)
                        lbalance = CDbl(lDt.Rows(0)("balance").ToString)
                        lbalancetemp = CDbl(lDt.Rows(0)("balancetemp").ToString)

                        'ว่ามีเงินในประเภทประมาณนี้พอหรือไม่
                        If lamount <= 0 Then
                            MessageBox.Show(getMessage("ไม่มีเงินคงเหลือในการทำรายการคืนงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            frmTrans.Rollback()
                            objDB.CloseConn()
                            Return False
                        End If
                        ' The check compares the allocation with the borrowed amount, not the
                        ' repayment. With amount 4,000 and a loan of 5,000, even a repayment of
                        ' 1,000 is rolled back.
                        If lamount < bramountCal Then
                            MessageBox.Show(getMessage("เงินที่ได้รับจัดสรรไม่เพียงพอต่อการคืนงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            frmTrans.Rollback()
                            objDB.CloseConn()
                            Return False
                        End If

                        If lDt.Rows(0)("RECBORRMONEY").ToString = "" Then
                            recborrmoney = 0
                        Else
                            recborrmoney = CDbl(lDt.Rows(0)("RECBORRMONEY").ToString)

                        End If

                        Dim strUnitid2 As String = ""
                        strSQL = "select uc.unitid from lib_acqunitpolicy uc where uc.budgetid=:p0"
                        strSQL &= " and uc.upid=:p1"
                        ' Same previous-year unit lookup as above, for the lender's upid in sUpid.
                        Dim dr_out2 As OracleDataReader = BuildCommand(frmcmd, strSQL, oldBudgetid, sUpid).ExecuteReader
                        If dr_out2.HasRows Then
                            dr_out2.Read()
                            strUnitid2 = dr_out2("unitid").ToString
                        End If
                        dr_out2.Close()

                        'lender
                        strSQL = "select u.*,uc.*,b.*"
                        strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                        strSQL &= " where u.unitid = uc.unitid"
                        strSQL &= " and uc.budgetid=b.budgetid"
                        strSQL &= " and u.unitid=:p0"
                        strSQL &= " and b.budgetid=:p1"
                        strSQL &= " and b.copyflag=1"
                        Dim ada2 As New OracleDataAdapter(BuildCommand(frmcmd, strSQL, strUnitid2, _curBudgetid))
                        bDt.Clear()
                        ada2.Fill(bDt)
                        bUp = bDt.Rows(0)("upid").ToString
                        bUnit = bDt.Rows(0)("unitid").ToString
                        bUnitCode = bDt.Rows(0)("unitcode").ToString
                        bamount = CDbl(bDt.Rows(0)("amount").ToString)
                        bbalance = CDbl(bDt.Rows(0)("balance").ToString)
                        bbalancetemp = CDbl(bDt.Rows(0)("balancetemp").ToString)

                        ' This lender value replaces the borrower's recborrmoney read earlier, and
                        ' it is the one that is accumulated below.
                        If bDt.Rows(0)("recborrmoney").ToString = "" Then
                            recborrmoney = 0
                        Else
                            recborrmoney = CDbl(bDt.Rows(0)("recborrmoney").ToString)
                        End If

                        'Return money to unit
                        strSQL = objPolicy.INSERT_TRANSACTION("", lUp, lUnit, _curBudgetid, bramount, "23", "", bUnitCode, "", frmcmd)
                        frmcmd.CommandText = strSQL
                        frmcmd.ExecuteNonQuery()

                        ' Only the borrower's balance and balancetemp drop; its amount is left as
                        ' is. For example, balance 20,000 with a repayment of 5,000 becomes
                        ' 15,000.
                        lbalanceCal = lbalance - bramount
                        lbalancetempCal = lbalancetemp - bramount

                        strSQL = "update lib_acqunitpolicy set"
                        strSQL &= " balance=:p0"
                        strSQL &= " ,balancetemp=:p1"
                        strSQL &= " where budgetid=:p2"
                        strSQL &= " and unitid=:p3"

                        ' The values bind to :p0 through :p3 in the order they are passed.
                        BuildCommand(frmcmd, strSQL, lbalanceCal, lbalancetempCal, _curBudgetid, lUnit).ExecuteNonQuery()

                        strSQL = objPolicy.INSERT_TRANSACTION("", bUp, bUnit, _curBudgetid, bramount, "24", "", lUnitCode, "", frmcmd)
                        frmcmd.CommandText = strSQL
                        frmcmd.ExecuteNonQuery()

                        ' The lender's amount, balance and balancetemp rise by the repayment, but
                        ' recborrmoney rises by the borrowed amount. For example, with a loan of
                        ' 5,000, a repayment of 3,000 and recborrmoney 0, amount grows by 3,000
                        ' and recborrmoney becomes 5,000.
                        bamountCal = bamount + bramount
                        bbalanceCal = bbalance + bramount
                        bbalancetempCal = bbalancetemp + bramount
                        recborrmoney = recborrmoney + bramountCal

                        strSQL = "update lib_acqunitpolicy set"
                        strSQL &= " amount=:p0"
                        strSQL &= " ,balance=:p1"
                        strSQL &= " ,balancetemp=:p2"
                        strSQL &= " ,recborrmoney=:p3"
                        strSQL &= " where budgetid=:p4"
                        strSQL &= " and unitid=:p5"
                        BuildCommand(frmcmd, strSQL, bamountCal, bbalanceCal, bbalancetempCal, recborrmoney, _curBudgetid, bUnit).ExecuteNonQuery()

                        '------update ข้อมูลการยืม---------------
                        strSQL = "update lib_acqborrowing set "
                        ' A repayment equal to the loan sets payflag 1 (5,000 of 5,000), and
                        ' anything less sets 0. payamount is overwritten with this repayment
                        ' rather than added to. The WHERE matches every borrowing row of this
                        ' borrower and lender pair, with no year filter.
                        If bramountCal = bramount Then
                            strSQL &= " payflag=1" 'คืนครบแล้ว
                        Else
                            strSQL &= " payflag=0" 'ยังคืนไม่ครบ
                        End If
                        strSQL &= " ,payamount=:p0"
                        strSQL &= " where borrower=:p1"
                        strSQL &= " and lender=:p2"
                        BuildCommand(frmcmd, strSQL, bramount, rUpid, sUpid).ExecuteNonQuery()

                        ' The commit covers the inserts and the updates of this row only.
                        frmTrans.Commit()
                        Catch
                            frmTrans.Rollback()
                            objDB.CloseConn()
                            Throw
                        End Try
                        ' The connection is closed after each row and reopened by OpenConn for the
                        ' next checked row.
                        objDB.CloseConn()

                    End If
                End If
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Function ClearBorrowing1() As Boolean
        Try
            ' This local shadows the sumBorrow field, so the field is left unchanged here.
            Dim sumBorrow As Double = 0
            Dim budgetid As String = ""

            'คืนเฉพาะรายการค่าปัจจุบัน
            Dim dt As New DataTable
            dt = objPolicy.BorrowingDetail(oldBudgetid, _curUnitid)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return True
            Else

                Dim sUp As String = "" ' ผู้ยืม
                Dim sUnit As String = ""
                Dim sUnitCode As String = ""
                Dim samount As Double = 0
                Dim sbalance As Double = 0
                Dim sbalancetemp As Double = 0
                Dim samountCal As Double = 0
                Dim sbalanceCal As Double = 0
                Dim sbalancetempCal As Double = 0

                Dim rUp As String = "" ' ผู้ให้ยืม
                Dim rUnit As String = ""
                Dim rUnitCode As String = ""
                Dim ramount As Double = 0
                Dim rbalance As Double = 0
                Dim rbalancetemp As Double = 0
                Dim ramountCal As Double = 0
                Dim rbalanceCal As Double = 0
                Dim rbalancetempCal As Double = 0
                Dim recborrmoney As Double = 0

                Dim objDB As New BelsaVik.Database.DbExecute

                Dim bramount As Double = 0 'จำนวนเงินที่ขอยืม
                Dim bramountCal As Double = 0 'จำนวนเงินที่ขอยืม
                ' Here sUpid is the borrower and rUpid the lender, the reverse of their roles in
                ' ClearBorrowing.
                Dim rUpid As String = ""
                Dim sUpid As String = ""
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim sDt As New DataTable ' ผู้ยืม
                    Dim rDt As New DataTable ' ผู้ให้ยืม

                    If objDB.OpenConn Then
                        Dim frmcmd As OracleCommand = objDB.Conn.CreateCommand
                        Dim frmTrans As OracleTransaction = objDB.Conn.BeginTransaction

                        frmcmd.Transaction = frmTrans

                        sUpid = dt.Rows(i)("borrower").ToString
                        Dim strUnitid As String = ""
                        strSQL = "select uc.unitid from lib_acqunitpolicy uc where uc.budgetid=:p0"
                        strSQL &= " and uc.upid=:p1"

                        Dim dr_out As OracleDataReader = BuildCommand(frmcmd, strSQL, oldBudgetid, sUpid).ExecuteReader
                        ' Read is called without checking HasRows; when the upid has no
                        ' previous-year row, reading the column throws into the outer Catch.
                        dr_out.Read()
                        strUnitid = dr_out("unitid").ToString
                        dr_out.Close()

                        strSQL = "SELECT u.*,uc.*,b.*"
                        strSQL &= " FROM lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                        strSQL &= " WHERE u.unitid = uc.unitid"
                        strSQL &= " and uc.budgetid=b.budgetid"
                        strSQL &= " AND u.unitid=:p0"
                        strSQL &= " and b.budgetid=:p1"
                        strSQL &= " and b.copyflag=1"

                        Dim ada As New OracleDataAdapter(BuildCommand(frmcmd, strSQL, strUnitid, _curBudgetid))
                        ada.Fill(sDt)
                        sUp = sDt.Rows(0)("upid").ToString
                        sUnit = sDt.Rows(0)("unitid").ToString
                        sUnitCode = sDt.Rows(0)("unitcode").ToString
                        samount = CDbl(sDt.Rows(0)("amount").ToString)
                        sbalance = CDbl(sDt.Rows(0)("balance").ToString)
                        sbalancetemp = CDbl(sDt.Rows(0)("balancetemp").ToString)

                        If sDt.Rows(0)("recborrmoney").ToString = "" Then
                            recborrmoney = 0
                        Else
                            recborrmoney = CDbl(sDt.Rows(0)("recborrmoney").ToString)
                        End If

                        rUpid = dt.Rows(i)("lender").ToString
                        Dim rStrUnitid As String = ""
                        strSQL = "select uc.unitid from lib_acqunitpolicy uc where uc.budgetid=:p0"
                        strSQL &= " and uc.upid=:p1"
                        dr_out = BuildCommand(frmcmd, strSQL, oldBudgetid, rUpid).ExecuteReader
                        dr_out.Read()
                        rStrUnitid = dr_out("unitid").ToString
                        dr_out.Close()

                        strSQL = "select u.*,uc.*,b.*"
                        strSQL &= " from lib_acqunit u,lib_acqunitpolicy uc,lib_acqbudget b"
                        strSQL &= " where u.unitid = uc.unitid"
                        strSQL &= " and uc.budgetid=b.budgetid"
                        strSQL &= " and u.unitid=:p0"
                        strSQL &= " and b.budgetid=:p1"
                        strSQL &= " and b.copyflag=1"

                        Dim ada2 As New OracleDataAdapter(BuildCommand(frmcmd, strSQL, rStrUnitid, _curBudgetid))
                        ada2.Fill(rDt)

                        rUp = rDt.Rows(0)("upid").ToString
                        rUnit = rDt.Rows(0)("unitid").ToString
                        rUnitCode = rDt.Rows(0)("unitcode").ToString
                        ramount = CDbl(rDt.Rows(0)("amount").ToString)
                        rbalance = CDbl(rDt.Rows(0)("balance").ToString)
                        rbalancetemp = CDbl(rDt.Rows(0)("balancetemp").ToString)

                        ' This lender value replaces the borrower's recborrmoney read above, so
                        ' the branch below depends only on the lender.
                        If rDt.Rows(0)("recborrmoney").ToString = "" Then
                            recborrmoney = 0
                        Else
                            recborrmoney = CDbl(rDt.Rows(0)("recborrmoney").ToString)
                        End If

                        ' The full borrowed amount is repaid; there is no partial amount on this
                        ' path.
                        bramount = CDbl(dt.Rows(i)("bramount").ToString)
                        'Return money to unit
                        If recborrmoney <> 0 Then
                            '--for old record

                        Else

                            strSQL = objPolicy.INSERT_TRANSACTION("", sUp, sUnit, _curBudgetid, bramount, "23", "", rUnitCode, "", frmcmd)
                            frmcmd.CommandText = strSQL
                            frmcmd.ExecuteNonQuery()

                            sbalanceCal = sbalance - bramount
                            sbalancetempCal = sbalancetemp - bramount

                            strSQL = "update lib_acqunitpolicy set"
                            strSQL &= " balance=:p0"
                            strSQL &= " ,balancetemp=:p1"
                            strSQL &= " where budgetid=:p2"
                            strSQL &= " and unitid=:p3"

                            BuildCommand(frmcmd, strSQL, sbalanceCal, sbalancetempCal, _curBudgetid, sUnit).ExecuteNonQuery()

                            strSQL = objPolicy.INSERT_TRANSACTION("", rUp, rUnit, _curBudgetid, bramount, "24", "", sUnitCode, "", frmcmd)
                            frmcmd.CommandText = strSQL
                            frmcmd.ExecuteNonQuery()

                            ' The lender's recborrmoney grows by the repayment. For example, 0
                            ' plus a 5,000 loan gives 5,000. This path writes no lib_acqborrowing
                            ' row, so payflag and payamount keep their values.
                            ramountCal = ramount + bramount
                            rbalanceCal = rbalance + bramount
                            rbalancetempCal = rbalancetemp + bramount
                            recborrmoney = recborrmoney + bramount

                            strSQL = "update lib_acqunitpolicy set"
                            strSQL &= " amount=:p0"
                            strSQL &= " ,balance=:p1"
                            strSQL &= " ,balancetemp=:p2"
                            strSQL &= " ,recborrmoney=:p3"
                            strSQL &= " where budgetid=:p4"
                            strSQL &= " and unitid=:p5"
                            BuildCommand(frmcmd, strSQL, ramountCal, rbalanceCal, rbalancetempCal, recborrmoney, _curBudgetid, rUnit).ExecuteNonQuery()

                        End If

                        ' The commit and close happen for each borrowing row, and the next
                        ' iteration reopens the connection.
                        frmTrans.Commit()
                        objDB.CloseConn()

                    End If
                Next
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Creates a new command on the base command's connection and transaction, so each statement
    ''' joins the row's transaction. Parameters are named p0, p1 and so on from their position in
    ''' values, and with BindByName they match the SQL's :p0, :p1 placeholders. For example, values
    ''' (11, "42") bind p0=11 and p1="42", with the Oracle type inferred from each .NET value.
    ''' </summary>
    Private Shared Function BuildCommand(ByVal baseCmd As OracleCommand, ByVal sql As String, ByVal ParamArray values() As Object) As OracleCommand
        Dim cmd As OracleCommand = baseCmd.Connection.CreateCommand
        cmd.Transaction = baseCmd.Transaction
        cmd.BindByName = True
        cmd.CommandText = sql
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.Add(New OracleParameter("p" & i, values(i)))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' The grid rows start with the string "False" in the check cell, and CBool parses it. Any
    ''' exception ends the loop silently and leaves the list partly filled.
    ''' </summary>
    Private Sub SelectList()
        Try
            list.Clear()
            For Each dr As DataGridViewRow In dgvBorrow.Rows
                If CBool(dr.Cells("Colcheck").Value.ToString) = True Then
                    list.Add(dr.Cells("Collender").Value.ToString)
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' First requires at least one checked row, then requires a numeric repayment on every row,
    ''' checked or not, and only then runs ClearBorrowing. On failure the dialog stays open so the
    ''' user can correct the entries.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            SelectList()
            If list.Count = 0 Then
                MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการบันทึกการคืนงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                For i As Integer = 0 To dgvBorrow.Rows.Count - 1
                    ' IsNumeric accepts formatted text such as "5,000.00"; a cell whose Value is
                    ' Nothing makes ToString throw, and the outer Catch shows that exception's
                    ' message.
                    If Not IsNumeric(dgvBorrow.Rows(i).Cells("Colpay").Value.ToString) Then
                        MessageBox.Show(getMessage("รายการที่ {0} กรุณาระบุจำนวนเงินเป็นตัวเลข", dgvBorrow.Rows(i).Cells("Colno").Value.ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next

            End If

            If ClearBorrowing() Then
                MessageBox.Show(getMessage("บันทึกข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Writes ckbAll's state into cell 0 of every row, which is where Load_BorrowDetail's Rows.Add
    ''' puts the check value. DoEvents lets the form repaint while long grids are updated.
    ''' </summary>
    Private Sub ckbAll_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAll.MouseCaptureChanged
        If dgvBorrow.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If ckbAll.Checked = True Then
                    For ctr As Integer = 0 To dgvBorrow.RowCount - 1
                        dgvBorrow.Rows(ctr).Cells(0).Value = True
                        Application.DoEvents()
                    Next
                Else
                    For ctr As Integer = 0 To dgvBorrow.RowCount - 1
                        dgvBorrow.Rows(ctr).Cells(0).Value = False
                        Application.DoEvents()
                    Next
                End If
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageBox.Show("Error while checking all items")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' EndEdit commits a pending checkbox edit so the cell values reflect the click. If ckbAll is
    ''' checked and any row is unchecked or empty, ckbAll is cleared. Otherwise rows are counted,
    ''' and ckbAll is set only when every row is checked; for example, 3 checked rows give
    ''' select_row 3. Setting Checked from code does not raise MouseCaptureChanged, so the rows are
    ''' not rewritten.
    ''' </summary>
    Private Sub dgvBorrow_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellContentClick
        Try
            Me.Cursor = Cursors.WaitCursor
            dgvBorrow.EndEdit()
            If dgvBorrow.Rows.Count > 0 Then
                Dim ctr As Integer

                'all is selected
                If ckbAll.Checked = True Then

                    For ctr = 0 To dgvBorrow.RowCount - 1
                        If dgvBorrow.Rows(ctr).Cells(0).Value Is Nothing Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf Not CBool(dgvBorrow.Rows(ctr).Cells(0).Value) Then
                            ckbAll.Checked = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Next

                ElseIf ckbAll.Checked = False Then

                    Dim select_row As Integer = 0

                    For ctr = 0 To dgvBorrow.RowCount - 1
                        ' Empty cells are skipped but not counted, so a single empty row keeps
                        ' ckbAll from being set.
                        If dgvBorrow.Rows(ctr).Cells(0).Value Is Nothing Then
                            Continue For
                        ElseIf Not CBool(dgvBorrow.Rows(ctr).Cells(0).Value) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        ElseIf CBool(dgvBorrow.Rows(ctr).Cells(0).Value) Then
                            select_row += 1
                        End If
                    Next

                    If select_row = dgvBorrow.Rows.Count Then
                        ckbAll.Checked = True
                    End If

                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click anywhere on the grid flips the current row's check; CBool handles both the initial
    ''' "False" string and Boolean values.
    ''' </summary>
    Private Sub dgvBorrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBorrow.Click
        If dgvBorrow.RowCount > 0 Then
            If CBool(dgvBorrow.CurrentRow.Cells("Colcheck").Value) Then
                dgvBorrow.CurrentRow.Cells("Colcheck").Value = False
            Else
                dgvBorrow.CurrentRow.Cells("Colcheck").Value = True
            End If
        End If
    End Sub

    Private Sub dgvBorrow_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBorrow.CellLeave
        Try
            ' Only ColPay is reformatted, whichever cell was left; "3000" becomes "3,000.00". Text
            ' that CDbl cannot parse throws, is ignored, and stays in the cell for btnSave_Click's
            ' IsNumeric check.
            dgvBorrow.CurrentRow.Cells("ColPay").Value = CDbl(dgvBorrow.CurrentRow.Cells("ColPay").Value.ToString).ToString("#,##0.00")
        Catch ex As Exception

        End Try
    End Sub
End Class
