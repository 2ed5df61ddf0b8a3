' Keeps a patron's deposit account. Each public money operation sets a signed amount and a
' transaction type in shared fields, then calls a private routine. That routine gets an invoice
' code, reads the patron's current deposit, and writes a ledger row, the new deposit and the
' invoice amount in one serializable Oracle transaction; after the commit it separately links fine
' or DD-request records. Cancelling reverses an earlier ledger row by its id through its own path,
' and a history query returns the patron's ledger rows, newest first, optionally bounded by date.
Imports BelsaVik
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class PTDeposit
    ''' <summary>
    ''' กำหนดค่า INVOICE Code
    ''' </summary>
    Public ReadOnly Property Invoice() As String
        Get
            Return invoice_
        End Get
    End Property
    ''' <summary>
    ''' These numeric values are written unchanged into fttypeid of lib_ptfintransaction, and the
    ''' history query joins them to lib_ptfintype, so renumbering them changes which type name a
    ''' ledger row shows.
    ''' </summary>
    Enum PTFinType
        None = 0
        Refill = 1
        Refund = 2
        CancelInvoice = 3
        InsurePaid = 4
        InsureRefund = 5
        PayFine = 6
        PayLostFine = 7
        PayDDFee = 8
    End Enum
    Private strSQL As String
    Private Const formID As Integer = 20
    ''' <summary>
    ''' Each public operation sets fintype and fund just before it calls AddTransaction, which reads
    ''' them; fund is signed, so a positive value adds to the deposit and a negative one deducts
    ''' from it.
    ''' </summary>
    Private fintype As Integer
    Private patronid As String
    ''' <summary>
    ''' Holds the deposit read before the latest write, or in CancelInvoice the post-amount of the
    ''' row being reversed; its value carries over between calls on the same instance.
    ''' </summary>
    Private balance As Double
    Private fund As Double
    Private invoiceshow As String
    Private ddreqgrpid As String = ""
    Private invoice_ As String
    Private cirfintransacid As String = ""
    Private refInvoice As String = ""
    ''' <summary>
    ''' กำหนดค่าเริ่มต้น
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' กำหนดค่าเริ่มต้น
    ''' </summary>
    Sub New(ByVal _patronid As String)
        ' patronid is the userid that every query and write filters or stores by; the
        ' parameterless constructor leaves it Nothing.
        patronid = _patronid
    End Sub
    ''' <summary>
    ''' การเติมเงิน
    ''' </summary>
    Public Function refillMoney(ByVal amount As Double) As Boolean
        fund = amount
        fintype = PTFinType.Refill
        ' Refill and refund pass "0" as the reference because AddTransaction only uses that value
        ' for fine, lost-fine and DD link records.
        Return AddTransaction("0")
    End Function
    ''' <summary>
    ''' การคืนเงิน
    ''' </summary>
    Public Function refundMoney(ByVal amount As Double) As Boolean
        ' Stored negative so that AddTransaction's balance + fund subtracts it: with a deposit of
        ' 500, a refund of 200 gives fund -200 and a new deposit of 300.
        fund = -(amount) 'เอาเพื่อบันทึกเป็นค่าลบ
        fintype = PTFinType.Refund
        Return AddTransaction("0")
    End Function

    ''' <summary>
    ''' การชำระค่าปรับ
    ''' </summary>
    Public Function PayFines(ByVal amount As Double, ByVal fintransacid As String) As Boolean
        fund = -(amount) 'เอาเพื่อบันทึกเป็นค่าลบ
        fintype = PTFinType.PayFine
        ' fintransacid is passed through so that, after the commit, it can be linked to the new
        ' ledger row in lib_ptfinlinkcir.
        Return AddTransaction(fintransacid)
    End Function
    ''' <summary>
    ''' จ่ายค่าปรับ  ของทรัพย์สินห้องสมุดที่ชำรุดเสียหาย
    ''' </summary>
    Public Function PayLostFines(ByVal amount As Double, ByVal fintransacid As String) As Boolean
        fund = -(amount) 'เอาเพื่อบันทึกเป็นค่าลบ
        fintype = PTFinType.PayLostFine
        Return AddTransaction(fintransacid)
    End Function
    ''' <summary>
    ''' จ่ายค่าธรรมเนียม DD 
    ''' </summary>
    Public Function PayDDFee(ByVal amount As Double, ByVal ddreqgrpid As String) As Boolean
        fund = -(amount) 'เอาเพื่อบันทึกเป็นค่าลบ
        fintype = PTFinType.PayDDFee
        ' The ddreqgrpid parameter shadows the field of the same name; only the parameter reaches
        ' AddTransaction, which links it in lib_ptfinlinkdd.
        Return AddTransaction(ddreqgrpid)
    End Function

    ''' <summary>
    ''' ข้อมูลประวัติการเงินของสมาชิก
    ''' </summary>
    Public Function PTfinTransacHistory(Optional ByVal startdate As String = "", Optional ByVal enddate As String = "") As DataTable
        'จะจัดแสดงโดยการเรียง มากไป น้อย ตามวันที่
        Dim dtHistory As New DataTable
        Try
            strSQL = " select ft.ftid, ft.ftdate, ft.fttime,ft.fttypeid, ft.ftbalance , ft.ftfundtransac,  "
            strSQL += " ft.fininvoicecode, ft.ftcurrentamount, t.fttypeid, t.fttypename "
            ' Officer names are taken in English or Thai according to the system culture and
            ' aliased to fname and lname, so callers read the same columns either way.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL += "  , m.fnameeng fname , m.lnameeng lname"
            Else
                strSQL += "  , m.fnamethai fname, m.lnamethai lname"
            End If
            strSQL += " from lib_ptfintransaction ft "
            strSQL += " left join lib_ptfininvoice fiv on ft.fininvoicecode = fiv.fininvoicecode "
            ' Left joins keep ledger rows whose invoice, officer, member or type row is missing;
            ' the columns from those tables then come back null.
            strSQL += " left join lib_ptofficer f on ft.officerid = f.officerid "
            strSQL += " left join lib_ptmember m  on m.memberid = f.memberid "
            strSQL += " left join lib_ptfintype t on ft.fttypeid = t.fttypeid"
            strSQL += " where userid = :userid "
            Dim sql() As SQLParam
            ' Each branch appends only the date conditions it binds, so the parameter array always
            ' matches the placeholders in the text; the bounds are bound as Varchar2 strings, the
            ' same kind of yyyyMMdd text that AddTransaction writes into ftdate.
            If startdate <> "" And enddate <> "" Then
                strSQL += " and ft.ftdate between :startdate and :enddate"
                sql = {New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                       New SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100), _
                       New SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100)}
            ElseIf startdate <> "" Then
                strSQL += " and ft.ftdate >= :startdate "
                sql = {New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                       New SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100)}
            ElseIf enddate <> "" Then
                strSQL += " and ft.ftdate <= :enddate"
                sql = {New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                       New SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100)}
            Else
                sql = {New SQLParam(":userid", patronid, OracleDbType.Varchar2, 100)}
            End If
            ' The secondary order on fttime keeps several transactions from the same day newest
            ' first.
            strSQL += " order by ftdate desc, fttime desc"
            With New DbExecute
                dtHistory = .GetRows(strSQL, sql)
                ' A database error reported by DbExecute makes the method return Nothing, whereas
                ' an exception falls through and returns the table as it stands, so callers can
                ' receive either.
                If .GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "1") + vbNewLine + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return Nothing
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dtHistory
    End Function
    '============================== Private Function Area : Begin ====================================
    ''' <summary>
    ''' การบันทึกธุรการการเงิน
    ''' </summary>
    ''' <param name="RefValue">ค่าที่ต้องส่งเพื่อดำเนินการ</param>
    Private Function AddTransaction(Optional ByVal RefValue As String = "0") As Boolean
        ' Records one ledger entry from fund and fintype, where balance + fund becomes the new
        ' deposit. The insert and both updates share one transaction, so the ledger row, the
        ' patron's deposit and the invoice amount change together or not at all. The link step
        ' after the commit is a separate call; its failure only shows a message and does not
        ' change the returned True.
        Dim AddSuccess As Boolean = True
        ' The server time is formatted as a date and a 24-hour time separated by one space, so
        ' element 0 is the yyyyMMdd part for ftdate and element 1 is the hh24miss part for fttime.
        Dim curdatetime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim InsureType As String = ""
        Dim ftid As String = Nothing
        Dim GenInfos As PTFinInvoice = New PTFinInvoice
        GenInfos.GenInvoice(fintype, invoice_, invoiceshow)
        ' An empty invoice_ after GenInvoice means no code was issued, and the method stops before
        ' touching the database.
        If invoice_ = "" Then
            MessageBox.Show("ทำรายการไม่สำเร็จ เนื่องจาก " & GenInfos.ErrMsg)
            Return False
        End If
        'เริ่มบันทึก ธุรกรรมการเงิน
        With New DbExecute
            If .OpenConn(Nothing) Then
                Dim sqlcmd As OracleCommand = .Conn.CreateCommand
                ' Serializable isolation keeps the deposit read below and the later update of the
                ' same row on one consistent snapshot; a conflicting concurrent change raises an
                ' exception, which the Catch rolls back.
                Dim sqltrans As OracleTransaction = .Conn.BeginTransaction(IsolationLevel.Serializable)
                sqlcmd.Transaction = sqltrans

                Try
                    ' ftid comes from the ledger sequence and is used again after the commit to
                    ' link fine or DD records to this row.
                    ftid = .GetResult("SELECT lib_ptfintransaction_seq.nextval FROM dual ")
                    Dim reader As OracleDataReader
                    strSQL = " select  nvl(CURRENTDEPOSIT,0) from lib_ptuser where userid = :userid "
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":userid", patronid)
                    reader = sqlcmd.ExecuteReader
                    ' If no patron row is found, balance keeps whatever the field already held,
                    ' which is 0 on a fresh instance.
                    If reader.Read Then
                        balance = reader.GetValue(0)
                    End If
                    reader.Close()

                    ' Example: a deposit of 500 and a fine payment of 120 (fund -120) give 380,
                    ' which is stored as the ledger post-amount and also as the new deposit.
                    Dim currentamount As Double = (balance + fund)

                    strSQL = "insert into lib_ptfintransaction (ftid, ftdate, fttime, ftbalance, ftfundtransac, ftcurrentamount, "
                    strSQL += " officerid, fttypeid, fininvoicecode, userid) values (:ftid, :ftdate, :fttime, "
                    strSQL += " :ftbalance, :ftfundtransac, :ftcurrentamount, "
                    strSQL += " :officerid, :fttypeid ,:fininvoicecode, :userid) "

                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":ftid", ftid)
                    sqlcmd.Parameters.Add(":ftdate", curdatetime(0))
                    sqlcmd.Parameters.Add(":fttime", curdatetime(1))
                    sqlcmd.Parameters.Add(":ftbalance", balance)
                    sqlcmd.Parameters.Add(":ftfundtransac", fund)
                    sqlcmd.Parameters.Add(":ftcurrentamount", currentamount)
                    sqlcmd.Parameters.Add(":officerid", PtMod.OfficerID)
                    sqlcmd.Parameters.Add(":fttypeid", fintype)
                    sqlcmd.Parameters.Add(":fininvoicecode", invoice_)
                    sqlcmd.Parameters.Add(":userid", patronid)
                    sqlcmd.ExecuteNonQuery()

                    '==== อัพเดทยอดคงเหลือในบัญชี ใน ตาราง lib_ptuser ==============
                    strSQL = "update lib_ptuser set currentdeposit = :currentamount where userid = :userid "
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":currentamount", currentamount)
                    sqlcmd.Parameters.Add(":userid", patronid)
                    sqlcmd.ExecuteNonQuery()

                    ' The invoice issued for this operation records the same post-transaction
                    ' amount.
                    strSQL = "update lib_ptfininvoice "
                    strSQL += " set ficurrentamount = :currentamount "
                    strSQL += " where fininvoicecode = :invoicecode "
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":currentamount", currentamount)
                    sqlcmd.Parameters.Add(":invoicecode", invoice_)
                    sqlcmd.ExecuteNonQuery()
                    sqltrans.Commit()

                Catch ex As Exception
                    ' Rollback undoes the insert and both updates, though the sequence value
                    ' already drawn for ftid is not given back.
                    sqltrans.Rollback()
                    AddSuccess = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 2, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    .CloseConn(Nothing)
                End Try
            Else
                ' If the connection cannot be opened, the method returns False without showing a
                ' message of its own.
                AddSuccess = False
            End If
        End With
        ' This step runs only after a successful commit, through a new DbExecute outside that
        ' transaction, so the ledger entry stands even if the link fails.
        If AddSuccess = True Then
            With New DbExecute
                Select Case fintype
                    Case PTFinType.PayFine, PTFinType.PayLostFine
                        strSQL = "insert into lib_ptfinlinkcir (fintransacid,ftid )"
                        strSQL += " values (:fintransacid,:ftid ) "
                        Dim sql() As SQLParam = {New SQLParam(":fintransacid", RefValue, OracleDbType.Varchar2, 100), _
                                                 New SQLParam(":ftid", ftid, OracleDbType.Varchar2, 100)}
                        .Execute(strSQL, sql)
                    Case PTFinType.PayDDFee 'จ่ายตามใบแจ้งDD
                        strSQL = "insert into lib_ptfinlinkdd (ddreqgrpid,ftid )"
                        strSQL += " values (:ddreqgrpid,:ftid ) "
                        Dim sql() As SQLParam = {New SQLParam(":ddreqgrpid", RefValue, OracleDbType.Varchar2, 100), _
                                                 New SQLParam(":ftid", ftid, OracleDbType.Varchar2, 100)}
                        .Execute(strSQL, sql)
                    Case PTFinType.CancelInvoice 'หากเป็นการยกเลิก Invoice
                        'ให้อัพเดท fiinvoiceref ใน ใบวางเบิกเงิน
                        strSQL = "update lib_ptfininvoice "
                        strSQL += " set fiinvoiceref = :fiinvoiceref "
                        strSQL += " where fininvoicecode = :invoicecode "
                        Dim sql() As SQLParam = {New SQLParam(":fiinvoiceref", RefValue, OracleDbType.Varchar2, 100), _
                                                 New SQLParam(":invoicecode", ftid, OracleDbType.Varchar2, 100)}
                        .Execute(strSQL, sql)
                End Select
                ' GetError reflects whichever statement the chosen branch executed; refill and
                ' refund execute nothing here.
                If .GetError <> "" Then
                    MessageBox.Show(.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End With
        End If
        Return AddSuccess
    End Function
    ''' <summary>
    ''' ยกเลิก ใบวางเบิกเงิน
    ''' </summary>
    Public Function CancelInvoice(ByVal CancelFTid As String) As Boolean
        ' Reverses an earlier ledger row. It issues a new CancelInvoice invoice and reads that
        ' row's post-amount and signed fund. Then, in one transaction, it writes a row with the
        ' opposite fund, sets the deposit back, and stores the original invoice code as
        ' fiinvoiceref on the new invoice.
        Dim AddSuccess As Boolean = True
        Dim curdatetime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim InvoiceCode As String = ""
        fintype = PTFinType.CancelInvoice
        Dim GenInfos As PTFinInvoice = New PTFinInvoice
        GenInfos.GenInvoice(fintype, invoice_, invoiceshow)
        If invoice_ = "" Then
            MessageBox.Show("ทำรายการไม่สำเร็จ เนื่องจาก " & GenInfos.ErrMsg)
            Return False
        Else '=== ตรวจสอบยอดเงินที่ต้องคืน และ Invoice code ที่ต้องยกเลิก ===
            strSQL = "select nvl(t.ftbalance,0) ftbalance, nvl(t.ftfundtransac,0) ftfundtransac, nvl(t.ftcurrentamount,0) ftcurrentamount, t.fininvoicecode "
            strSQL += " from lib_ptfintransaction t , lib_ptfininvoice i "
            strSQL += " where t.fininvoicecode = i.fininvoicecode "
            strSQL += " and t.ftid = :ftid"
            With New DbExecute
                Dim dtNo As DataTable
                dtNo = .GetRows(strSQL, {New SQLParam(":ftid", CancelFTid, OracleDbType.Varchar2, 100)})
                ' An unknown ftid, or one whose invoice row is absent (the query uses an inner
                ' join), returns False without a message.
                If dtNo.Rows.Count = 0 Then
                    Return False
                Else
                    ' The reversal starts from that row's post-amount, not from the patron's
                    ' present deposit in lib_ptuser; the string values are converted to Double on
                    ' assignment.
                    balance = dtNo.Rows(0).Item("ftcurrentamount").ToString
                    fund = dtNo.Rows(0).Item("ftfundtransac").ToString
                    InvoiceCode = dtNo.Rows(0).Item("fininvoicecode").ToString
                End If
            End With
        End If 'จบกรณีที่ สามารถ ขอใบวางเบิกเงิน ได้แล้ว

        'เริ่มบันทึก ธุรกรรมการเงิน
        With New DbExecute
            If .OpenConn(Nothing) Then
                Dim sqlcmd As OracleCommand = .Conn.CreateCommand
                Dim sqltrans As OracleTransaction = .Conn.BeginTransaction(IsolationLevel.Serializable)
                sqlcmd.Transaction = sqltrans

                Try
                    Dim ftid As String
                    ftid = .GetResult("SELECT lib_ptfintransaction_seq.nextval FROM dual ")

                    ' Example: a refund row with a post-amount of 300 and fund -200 is reversed as
                    ' 300 + 200 = 500 and recorded with fund +200.
                    Dim currentamount As Double = (balance + (-fund))

                    strSQL = "insert into lib_ptfintransaction (ftid, ftdate, fttime, ftbalance, ftfundtransac, ftcurrentamount, "
                    strSQL += " officerid, fttypeid, fininvoicecode, userid) values (:ftid, :ftdate, :fttime, "
                    strSQL += " :ftbalance, :ftfundtransac, :ftcurrentamount, "
                    strSQL += " :officerid, :fttypeid ,:fininvoicecode, :userid) "

                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":ftid", ftid)
                    sqlcmd.Parameters.Add(":ftdate", curdatetime(0))
                    sqlcmd.Parameters.Add(":fttime", curdatetime(1))
                    sqlcmd.Parameters.Add(":ftbalance", balance)
                    sqlcmd.Parameters.Add(":ftfundtransac", (-fund))
                    sqlcmd.Parameters.Add(":ftcurrentamount", currentamount)
                    sqlcmd.Parameters.Add(":officerid", PtMod.OfficerID)
                    sqlcmd.Parameters.Add(":fttypeid", fintype)
                    sqlcmd.Parameters.Add(":fininvoicecode", invoice_)
                    sqlcmd.Parameters.Add(":userid", patronid)
                    sqlcmd.ExecuteNonQuery()

                    '==== อัพเดทยอดคงเหลือในบัญชี ใน ตาราง lib_ptuser ==============
                    strSQL = "update lib_ptuser set currentdeposit = :currentamount where userid = :userid "
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":currentamount", currentamount)
                    sqlcmd.Parameters.Add(":userid", patronid)
                    sqlcmd.ExecuteNonQuery()

                    strSQL = "update lib_ptfininvoice "
                    strSQL += " set ficurrentamount = :currentamount,"
                    strSQL += " fiinvoiceref = :fiinvoiceref "
                    strSQL += " where fininvoicecode = :invoicecode "
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSQL
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.Add(":currentamount", currentamount)
                    ' Links the cancelling invoice back to the invoice of the reversed
                    ' transaction.
                    sqlcmd.Parameters.Add(":fiinvoiceref", InvoiceCode)
                    sqlcmd.Parameters.Add(":invoicecode", invoice_)
                    sqlcmd.ExecuteNonQuery()
                    sqltrans.Commit()

                Catch ex As Exception
                    sqltrans.Rollback()
                    AddSuccess = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 3, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    ' The connection is closed whether or not the commit succeeded.
                    .CloseConn(Nothing)
                End Try
            Else
                AddSuccess = False
            End If
        End With
        Return AddSuccess
    End Function

    '============================== Private Function Area : End =====================================
End Class
