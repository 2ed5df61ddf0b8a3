' Records patron deposit-account movements in the Oracle ledger and keeps the patron's running
' deposit in step with them. Each public payment method sets the shared fund and fintype fields,
' with the sign of fund saying whether money comes in or goes out, and then calls AddTransaction.
' AddTransaction reads those fields and gets an invoice number. In one serializable transaction it
' inserts a lib_ptfintransaction row, updates lib_ptuser.currentdeposit and stamps the invoice,
' then after the commit links the new row to the fine, request group or borrowing it pays for.
' CancelInvoice writes a reversing row for an earlier transaction, and PTfinTransacHistory reads
' the ledger back.
Option Explicit On
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Imports BelsaVik.Dates

Public Class CirDeposit
    ''' <summary>
    ''' Scratch buffer for SQL text; every method overwrites it before use, so it carries nothing
    ''' from one call to the next.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Second part of the 03.20.n.1 codes shown in error boxes, so a displayed code can be traced
    ''' to this class and to the step that failed.
    ''' </summary>
    Const formID As Integer = 20

    ''' <summary>
    ''' Set by each public method just before AddTransaction, or by CancelInvoice, and written to
    ''' fttypeid; it also chooses which link row AddTransaction adds after the commit.
    ''' </summary>
    Private fintype As Integer
    ''' <summary>
    ''' Key for every deposit read, ledger write and history query; only the constructor that takes
    ''' a patron id sets it.
    ''' </summary>
    Private patronid As String
    ''' <summary>
    ''' Deposit before the movement: read from lib_ptuser in AddTransaction, or taken from the
    ''' cancelled row in CancelInvoice.
    ''' </summary>
    Private balance As Double
    ''' <summary>
    ''' Signed amount of the movement: positive adds to the deposit and negative takes from it;
    ''' AddTransaction adds it to balance to get the new deposit.
    ''' </summary>
    Private fund As Double
    ''' <summary>
    ''' Filled by GenInvoice together with invoice_.
    ''' </summary>
    Private invoiceshow As String
    Private ddreqgrpid As String = "" ''30/10/2560
    Private cirfintransacid As String = ""
    Private refInvoice As String = ""

    Private invoice_ As String
    ''' <summary>
    ''' Invoice code made by the latest AddTransaction or CancelInvoice call on this instance, unset
    ''' until one of them has run GenInvoice.
    ''' </summary>
    Public ReadOnly Property Invoice() As String
        Get
            Return invoice_
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Use this overload for any write or history query, since they all key on patronid.
    ''' </summary>
    Public Sub New(ByVal _patronid As String)
        patronid = _patronid
    End Sub

    ''' <summary>
    ''' เงินฝาก
    ''' </summary>
    Public Function refillMoney(ByVal amount As Double) As Boolean
        ' Positive fund, so the deposit grows by amount.
        Me.fund = amount
        fintype = PTFinType.Refill
        Return AddTransaction()
    End Function

    ''' <summary>
    ''' เงินคืน
    ''' </summary>
    Public Function refundMoney(ByVal amount As Double) As Boolean
        ' Stored negated so AddTransaction lowers the deposit; for example a balance of 500 and
        ' amount 200 give a new deposit of 300.
        Me.fund = -amount
        fintype = PTFinType.Refund
        Return AddTransaction()
    End Function

    ''' <summary>
    ''' จ่ายค่าปรับ
    ''' </summary>
    Public Function PayFines(ByVal amount As Double, ByVal fintransacid As String) As Boolean
        ' Negative fund lowers the deposit; fintransacid is passed through so that, after the
        ' commit, the ledger row is linked to the fine in lib_ptfinlinkcir.
        Me.fund = -amount
        fintype = PTFinType.PayFine
        Return AddTransaction(fintransacid)
    End Function

    ''' <summary>
    ''' ยกเลิกการจ่ายค่าปรับ
    ''' </summary>
    Public Function CancelPayFines(ByVal amount As Double, ByVal fintransacid As String) As Boolean
        ' Positive fund puts the fine money back on the deposit; CancelPayFine has no case in
        ' AddTransaction's link step, so no link row is written or removed.
        Me.fund = amount
        fintype = PTFinType.CancelPayFine
        Return AddTransaction(fintransacid)
    End Function

    ''' <summary>
    ''' จ่ายค่าปรับทำหาย
    ''' </summary>
    Public Function PayLostFines(ByVal amount As Double, ByVal fintransacid As String) As Boolean
        ' Same flow as PayFines, and PayLostFine shares the same lib_ptfinlinkcir link step.
        Me.fund = -amount
        fintype = PTFinType.PayLostFine
        Return AddTransaction(fintransacid)
    End Function

    ''' <summary>
    ''' จ่ายค่าธรรมเนียมยืม ILL
    ''' </summary>
    Public Function PayDDFee(ByVal amount As Double, ByVal ddreqgrpid As String) As Boolean
        ' The request group id is written to lib_ptfinlinkdd after the commit; the parameter
        ' shadows the field of the same name.
        Me.fund = -amount
        fintype = PTFinType.PayDDFee
        Return AddTransaction(ddreqgrpid)
    End Function

    ''' <summary>
    ''' จ่ายค่าประกัน
    ''' </summary>
    Public Function InsurePAY(ByVal amount As Double, ByVal cirid As String) As Boolean
        Me.fund = -amount
        ' A zero premium returns True without generating an invoice or writing any row.
        If Me.fund = 0 Then
            Return True
        Else
            fintype = PTFinType.InsurePaid
            ' cirid becomes a status 0 link in lib_ptfinlinkcirculation, which InsureRefund later
            ' looks for.
            Return AddTransaction(cirid)
        End If
    End Function

    ''' <summary>
    ''' คืนเงินค่าประกัน
    ''' </summary>
    Public Function InsureRefund(ByVal cirid As String) As Boolean
        Dim refundAmount As Double = 0.0
        'เช็ค ใบเสร็จรับจ่าย  กับ การยืม 
        strSQL = "select nvl(FTFUNDTRANSAC,0) from lib_ptfinlinkcirculation l left join lib_ptfintransaction t " &
                " on l.ftid = t.ftid "
        ' Only links still open (status 0) count; the amount read is the ftfundtransac that
        ' InsurePAY stored, which is negative.
        strSQL += "where l.cirid = :cirid and l.STATUS  = 0 "
        Dim tmpProp As String = (New BelsaVik.Database.DbExecute).GetResult(strSQL, _
                                                                         New BelsaVik.Database.SQLParam(":cirid", cirid, OracleDbType.Varchar2, 100))
        ' An empty result, as when no open link exists, is treated as zero, so the method then
        ' returns True without writing a transaction.
        If tmpProp = "" Then
            refundAmount = 0.0
        Else
            refundAmount = CDbl(tmpProp)
        End If

        ' Negating the stored negative premium gives a positive fund: a premium stored as -200
        ' yields fund 200, raising the deposit by 200.
        Me.fund = -refundAmount
        If Me.fund = 0 Then
            Return True
        Else
            fintype = PTFinType.InsureRefund
            ' After the commit AddTransaction sets the open link to status 1, so a second refund
            ' for the same cirid finds no open link and writes nothing.
            Return AddTransaction(cirid)
        End If
    End Function

    ''' <summary>
    ''' Returns the patron's ledger rows newest first, joined with the type name and the recording
    ''' officer's name; optional dates narrow the range, and Nothing is returned after an error box
    ''' if the query fails.
    ''' </summary>
    Public Function PTfinTransacHistory(Optional startdate As String = "", Optional enddate As String = "") As DataTable
        Dim oSqlPara() As BelsaVik.Database.SQLParam
        'แก้ไข 06/07/2558 CH 2.06 ให้ "จำนวน" มองเห็นว่าคืน หรือ ยืม  และ แสดงเวลาด้วย 
        strSQL = " select ft.ftid, ft.ftdate, ft.fttime,ft.fttypeid, ft.ftbalance , ft.ftfundtransac,  " & _
                "ft.fininvoicecode, ft.ftcurrentamount, t.fttypeid, t.fttypename , m.fnamethai, m.lnamethai "
        strSQL += " from lib_ptfintransaction ft "
        strSQL += " left join lib_ptfininvoice fiv on ft.fininvoicecode = fiv.fininvoicecode "
        strSQL += " left join lib_ptofficer f on ft.officerid = f.officerid "
        strSQL += " left join lib_ptmember m  on m.memberid = f.memberid "
        strSQL += " left join lib_ptfintype t on ft.fttypeid = t.fttypeid"
        strSQL += " where userid = :userid "
        ' Each branch binds exactly the placeholders its SQL adds; the dates are bound as strings
        ' and compared with ftdate, which AddTransaction writes as yyyyMMdd.
        If startdate <> "" And enddate <> "" Then
            strSQL += " and ft.ftdate between :startdate and :enddate"
            oSqlPara = New BelsaVik.Database.SQLParam() { _
                        New BelsaVik.Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100) _
                    }
        ElseIf startdate <> "" Then
            strSQL += " and ft.ftdate >= :startdate "
            oSqlPara = New BelsaVik.Database.SQLParam() { _
                        New BelsaVik.Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":startdate", startdate, OracleDbType.Varchar2, 100) _
                    }
        ElseIf enddate <> "" Then
            strSQL += " and ft.ftdate <= :enddate"
            oSqlPara = New BelsaVik.Database.SQLParam() { _
                        New BelsaVik.Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100), _
                        New BelsaVik.Database.SQLParam(":enddate", enddate, OracleDbType.Varchar2, 100) _
                    }
        Else
            oSqlPara = New BelsaVik.Database.SQLParam() { _
                        New BelsaVik.Database.SQLParam(":userid", patronid, OracleDbType.Varchar2, 100) _
                    }
        End If
        ' Sorting on fttime as well orders rows that share a date.
        strSQL += " order by ftdate desc, fttime desc"
        Dim oDb As New BelsaVik.Database.DbExecute
        Dim oDt As DataTable = oDb.GetRows(strSQL, oSqlPara)

        'แสดงข้อความ debug error'
        If (oDb.GetError <> "") Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 1, "1") & vbCrLf & oDb.GetError, _
                     "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        Else
            Return oDt
        End If

    End Function

    ''' <summary>
    ''' Writes one ledger movement from the fund and fintype fields, which the caller must set
    ''' first, and returns True only if the main transaction commits; a failure in the later link
    ''' step is shown but does not change the result.
    ''' </summary>
    Private Function AddTransaction(Optional ByVal RefValue As String = "0") As Boolean
        Dim complete As Boolean = True
        ' Index 0 holds the server date and index 1 the time, written to ftdate and fttime.
        Dim date_time() As String = DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim fintransacid As String = ""
        Dim FTid As String = ""

        '======= สร้างเลขที่ใบแจ้งหนี้ ==========
        Dim objInvoice As New CirPTFinInvoice
        ' GenInvoice is expected to fill invoice_ and invoiceshow; an empty invoice_ stops the
        ' method before any database work.
        Call objInvoice.GenInvoice(fintype, invoice_, invoiceshow)
        If invoice_ = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ทำรายการไม่สำเร็จ เนื่องจาก") & objInvoice.ErrMsg)
            Return False
        End If

        Dim dbt As New BelsaVik.Database.DbExecute

        ' If the connection cannot be opened the method returns False without writing anything.
        If dbt.OpenConn Then
            Dim cmd As OracleCommand = dbt.Conn.CreateCommand
            Dim tran As OracleTransaction

            ' Start a local transaction
            tran = dbt.Conn.BeginTransaction(IsolationLevel.Serializable)
            ' Assign transaction object for a pending local transaction
            cmd.Transaction = tran

            ' The serializable transaction makes the deposit read and the three writes one unit:
            ' either all are committed or the rollback undoes them.
            Try

                ' The new ledger id comes from the sequence and is reused for the link rows after
                ' the commit.
                FTid = dbt.GetResult("select lib_ptfintransaction_seq.nextval from dual")
                '======== หายอดก่อนรายการ -> ฝาก ==============
                strSQL = " select nvl(currentdeposit,0) from lib_ptuser where userid = :userid"
                cmd.Parameters.Add(":userid", patronid)
                cmd.CommandText = strSQL

                ' Reads the deposit before this movement; nvl turns an empty deposit into 0.
                Dim rd As OracleDataReader = cmd.ExecuteReader
                If rd.Read Then
                    balance = CType(rd.GetValue(0), Double)
                End If
                ' Example: a balance of 500 and PayFines(30) give fund -30 and currentamount 470,
                ' and the row records 500, -30 and 470.
                Dim currentamount As Double = balance + fund

                'Save Transaction
                strSQL = "insert into lib_ptfintransaction (ftid, ftdate, fttime, ftbalance, ftfundtransac, ftcurrentamount, "
                strSQL += " officerid, fttypeid, fininvoicecode, userid) values (:ftid, :ftdate, :fttime, "
                strSQL += " :ftbalance, :ftfundtransac, :ftcurrentamount, "
                strSQL += " :officerid, :fttypeid ,:fininvoicecode, :userid) "
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                ' Parameters are cleared between statements because the same command object runs
                ' all three.
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":ftid", FTid)
                cmd.Parameters.Add(":ftdate", date_time(0))
                cmd.Parameters.Add(":fttime", date_time(1))
                cmd.Parameters.Add(":ftbalance", balance)
                cmd.Parameters.Add(":ftfundtransac", fund)
                cmd.Parameters.Add(":ftcurrentamount", currentamount)
                cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                cmd.Parameters.Add(":fttypeid", fintype)
                cmd.Parameters.Add(":fininvoicecode", invoice_)
                cmd.Parameters.Add(":userid", patronid)
                cmd.ExecuteNonQuery()

                ' ' '' Update lib_ptuser ''
                strSQL = "update lib_ptuser set currentdeposit = :currentamount where userid = :userid "
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                ' The patron's deposit is overwritten with the new total, keeping it equal to
                ' ftcurrentamount of the row just inserted.
                cmd.Parameters.Add(":currentamount", currentamount)
                cmd.Parameters.Add(":userid", patronid)
                cmd.ExecuteNonQuery()

                ''invoice''
                strSQL = "update lib_ptfininvoice "
                ' The new invoice also stores the resulting deposit.
                strSQL += " set ficurrentamount = :currentamount "
                strSQL += " where fininvoicecode = :invoicecode "
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":currentamount", currentamount)
                cmd.Parameters.Add(":invoicecode", invoice_)
                cmd.ExecuteNonQuery()

                ' Only reaching Commit leaves complete True.
                tran.Commit()

            Catch ex As Exception
                tran.Rollback()
                complete = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 2, "1") & vbCrLf & ex.Message, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' Runs after either commit or rollback.
                dbt.CloseConn()

            End Try


            ' Link rows are written after the commit and outside the transaction, so a failure
            ' here leaves the ledger and deposit already changed and the method still returns
            ' True.
            If complete Then
                Try
                    Select Case fintype
                        ' Ties the ledger row to the fine id passed by PayFines or PayLostFine.
                        Case PTFinType.PayFine, PTFinType.PayLostFine
                            strSQL = "insert into lib_ptfinlinkcir (fintransacid,ftid )"
                            strSQL += " values (:fintransacid,:ftid ) "
                            Dim SQLPam() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":fintransacid", RefValue, OracleDbType.Varchar2, 100),
                                                                       New BelsaVik.Database.SQLParam(":ftid", FTid, OracleDbType.Varchar2, 100)
                                                                        }
                            'จะมาสัก ครั้ง ErrMsg ได้อย่างไร 
                            dbt.Execute(strSQL, SQLPam)
                            If dbt.GetError <> "" Then
                                MessageBox.Show(dbt.GetError)
                            End If
                        ' Ties the ledger row to the request group id passed by PayDDFee.
                        Case PTFinType.PayDDFee
                            strSQL = "insert into lib_ptfinlinkdd (ddreqgrpid,ftid )"
                            strSQL += " values (:ddreqgrpid,:ftid ) "
                            Dim SQLPam() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":ddreqgrpid", RefValue, OracleDbType.Varchar2, 100),
                                                                       New BelsaVik.Database.SQLParam(":ftid", FTid, OracleDbType.Varchar2, 100)
                                                                        }
                            'จะมาสัก ครั้ง ErrMsg ได้อย่างไร 
                            dbt.Execute(strSQL, SQLPam)
                            If dbt.GetError <> "" Then
                                MessageBox.Show(dbt.GetError)
                            End If
                        Case PTFinType.CancelInvoice
                            strSQL = "update lib_ptfininvoice "
                            strSQL += " set fiinvoiceref = :fiinvoiceref "
                            strSQL += " where fininvoicecode = :invoicecode "
                            Dim SQLPam() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":fiinvoiceref", RefValue, OracleDbType.Varchar2, 100),
                                                                       New BelsaVik.Database.SQLParam(":invoicecode", FTid, OracleDbType.Varchar2, 100)
                                                                        }
                            'จะมาสัก ครั้ง ErrMsg ได้อย่างไร 
                            dbt.Execute(strSQL, SQLPam)
                            If dbt.GetError <> "" Then
                                MessageBox.Show(dbt.GetError)
                            End If
                        ' Opens a status 0 link between the borrowing and the premium row, which
                        ' InsureRefund reads.
                        Case PTFinType.InsurePaid
                            strSQL = "insert into lib_ptfinlinkcirculation (cirid,ftid,status)"
                            strSQL += " values (:cirid, :ftid, :status ) "
                            Dim SQLPam() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":cirid", RefValue, OracleDbType.Varchar2, 100),
                                                                       New BelsaVik.Database.SQLParam(":ftid", FTid, OracleDbType.Varchar2, 100),
                                                                       New BelsaVik.Database.SQLParam(":status", "0", OracleDbType.Varchar2, 100)
                                                                        }
                            dbt.Execute(strSQL, SQLPam)
                            If dbt.GetError <> "" Then
                                MessageBox.Show(dbt.GetError)
                            End If
                        ' Closes every open link for the borrowing, so the same premium is not
                        ' refunded twice.
                        Case PTFinType.InsureRefund
                            strSQL = "update lib_ptfinlinkcirculation set status= 1 where cirid = :cirid and status = 0  "
                            Dim SQLPam() As BelsaVik.Database.SQLParam = {New BelsaVik.Database.SQLParam(":cirid", RefValue, OracleDbType.Varchar2, 100)
                                                                        }
                            dbt.Execute(strSQL, SQLPam)
                            If dbt.GetError <> "" Then
                                MessageBox.Show(dbt.GetError)
                            End If
                    End Select
                Catch ex As Exception
                    ' Any exception in the link step is only displayed; complete keeps its value.
                    MessageBox.Show(ex.Message)
                End Try

            End If
        Else
            complete = False
        End If
        Return complete
    End Function

    ''' <summary>
    ''' Reverses an earlier ledger row given its ftid: the new row starts from that row's resulting
    ''' deposit and applies the opposite amount, then sets the patron's deposit to the result and
    ''' records the original invoice code on the new invoice.
    ''' </summary>
    Public Function CancelInvoice(ByVal CancelFTid As String) As Boolean
        Dim complete As Boolean = True
        Dim date_time() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim FTid As String
        Dim refInvoiceCode As String = ""

        ' Set before GenInvoice so that the invoice number is drawn for the cancel type.
        fintype = PTFinType.CancelInvoice
        '======= สร้างเลขที่ใบแจ้งหนี้ ==========
        Dim objInvoice As New CirPTFinInvoice
        Call objInvoice.GenInvoice(fintype, invoice_, invoiceshow)
        If invoice_ = "" Then
            MessageBox.Show(BelsaVik.MessageLanguage.getMessage(Me.GetType, "ทำรายการไม่สำเร็จ เนื่องจาก") & objInvoice.ErrMsg)
            Return False
        End If

        ' The join means a transaction without a matching invoice row is not found, and the method
        ' returns False.
        strSQL = "select nvl(t.ftbalance,0) ftbalance, nvl(t.ftfundtransac,0) ftfundtransac, nvl(t.ftcurrentamount,0) ftcurrentamount, t.fininvoicecode "
        strSQL += " from lib_ptfintransaction t , lib_ptfininvoice i "
        strSQL += " where t.fininvoicecode = i.fininvoicecode "
        strSQL += " and t.ftid = :ftid"

        Dim dbR As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = dbR.GetRows(strSQL, New BelsaVik.Database.SQLParam(":ftid", CancelFTid, OracleDbType.Varchar2, 100))
        If dt.Rows.Count = 0 Then
            Return False
        Else
            ' The cancelled row's resulting deposit, not a fresh read of the patron's deposit,
            ' becomes the new starting balance; the string values are converted to Double
            ' implicitly.
            balance = dt.Rows(0)("ftcurrentamount").ToString
            fund = dt.Rows(0)("ftfundtransac").ToString
            refInvoiceCode = dt.Rows(0)("fininvoicecode").ToString
            dbR = New BelsaVik.Database.DbExecute
            If dbR.OpenConn Then
                Dim cmd As OracleCommand
                Dim tran As OracleTransaction
                Dim currentamount As Double


                cmd = dbR.Conn.CreateCommand

                ' Start a local transaction
                tran = dbR.Conn.BeginTransaction(IsolationLevel.Serializable)
                ' Assign transaction object for a pending local transaction
                cmd.Transaction = tran

                Try
                    FTid = dbR.GetResult("SELECT lib_ptfintransaction_seq.nextval FROM dual ")
                    ' Example: an original refill of 100 that took the deposit from 400 to 500
                    ' gives balance 500, fund 100 and currentamount 400, so the deposit returns to
                    ' 400.
                    currentamount = balance + (-fund)

                    'Save Transaction
                    strSQL = "insert into lib_ptfintransaction (ftid, ftdate, fttime, ftbalance, ftfundtransac, ftcurrentamount, "
                    strSQL += " officerid, fttypeid, fininvoicecode, userid) values (:ftid, :ftdate, :fttime, "
                    strSQL += " :ftbalance, :ftfundtransac, :ftcurrentamount, "
                    strSQL += " :officerid, :fttypeid ,:fininvoicecode, :userid) "

                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strSQL

                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":ftid", FTid)
                    cmd.Parameters.Add(":ftdate", date_time(0))
                    cmd.Parameters.Add(":fttime", date_time(1))
                    cmd.Parameters.Add(":ftbalance", balance)
                    ' The stored amount is the opposite of the original one.
                    cmd.Parameters.Add(":ftfundtransac", -fund)
                    cmd.Parameters.Add(":ftcurrentamount", currentamount)
                    cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                    cmd.Parameters.Add(":fttypeid", fintype)
                    cmd.Parameters.Add(":fininvoicecode", invoice_)
                    cmd.Parameters.Add(":userid", patronid)
                    cmd.ExecuteNonQuery()

                    ''Update lib_ptuser 
                    strSQL = "update lib_ptuser set currentdeposit = :currentamount where userid = :userid "
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":currentamount", currentamount)
                    cmd.Parameters.Add(":userid", patronid)
                    cmd.ExecuteNonQuery()

                    ''invoice
                    strSQL = "update lib_ptfininvoice "
                    strSQL += " set ficurrentamount = :currentamount "
                    strSQL += " , fiinvoiceref = :fiinvoiceref "
                    strSQL += " where fininvoicecode = :invoicecode "
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":currentamount", currentamount)
                    ' fiinvoiceref links the new invoice back to the invoice of the cancelled row.
                    cmd.Parameters.Add(":fiinvoiceref", refInvoiceCode)
                    cmd.Parameters.Add(":invoicecode", invoice_)
                    cmd.ExecuteNonQuery()

                    tran.Commit()

                Catch ex As Exception
                    tran.Rollback()
                    complete = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 3, "1") & vbCrLf & ex.Message, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    dbR.CloseConn()

                End Try
            Else
                complete = False
            End If
        End If

        Return complete
    End Function


    ''' <summary>
    ''' Values are written to fttypeid and joined to lib_ptfintype in the history query; PayFine,
    ''' PayLostFine, PayDDFee, InsurePaid and InsureRefund also select a link step in
    ''' AddTransaction.
    ''' </summary>
    Public Enum PTFinType
        None = 0
        '1 เงินฝาก
        Refill = 1
        '2 เงินคืน
        Refund = 2
        '3 ยกเลิกใบแจ้งหนี้
        CancelInvoice = 3
        '4 จ่ายเงินประกัน
        InsurePaid = 4
        '5 คืนเงินค่าประกัน,
        InsureRefund = 5
        '6 จ่าย/คืน  ค่าธรรมเนียม
        PayFine = 6
        PayLostFine = 7
        PayDDFee = 8
        'ยกเลิกการ Pay
        CancelPayFine = 9

    End Enum

End Class
