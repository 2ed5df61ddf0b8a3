' Closes a loss report on a circulation record and settles its money. SaveFound prices the fine
' from the fine policy and passes it to TransacFound, and SaveOtherPay passes control to
' TransacOtherpay. TransacLibAcq and TransacBuy receive an invoice id from their caller. Each
' Transac method opens its own DbExecute connection, runs its statements on one serializable
' transaction, commits or rolls back, and closes the connection in Finally. All of them read the
' form's shared state: Processlost, the strSQL buffer, UserOfficer, VirtualID, and the
' payment-type and reference-document controls.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Dates
Imports BelsaVik.PublicVar
Imports BelsaVik.Database

Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements BelsaVik.ItfCirculation

    Private Const formid As Integer = 16


    ' ฟังก์ชั่นบันทึกการปรับในครั้งแรก ( อ่านค่ารายละเอียดปรับจากระบบ )
    Private Function SaveFound() As Boolean

        ' Starts as False, so the early Exit Function taken when no fine rule exists returns
        ' False. An exception caught before TransacFound runs also leaves False.
        Dim result As Boolean

        'check intime
        If CirUtil.InTimeBorrow() = False Then
            ' Outside the borrow/return service window the method stops before any database work
            ' and puts focus back on the barcode box.
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        Try
            ' Called before the fine is priced, so it runs even if the policy lookup, invoicing or
            ' TransacFound later fails.
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)

            'อ่านนโยบายการคิดค่าปรับ
            Dim finepolicy As New FinePolicy(objPatron.PatrontypeID, objItem.locationID, objItem.itemclassID)
            ' A missing fine rule ends the method with no message and a False result.
            If Not finepolicy.getRule Then Exit Function
            ' Reads the circulation data for the loss record's cirid. CalFine then prices it
            ' against the policy, and that total decides whether an invoice is made.
            Dim pData As CirMod.sCheckout = readCirData(Processlost.cirid, True)

            Dim totalFine As Double = CalFine(pData, finepolicy, True)
            'สร้าง  invoice
            Dim invoiceid2 As String = ""
            ' A total of 0 or less skips invoicing, so invoiceid2 stays empty when it reaches
            ' TransacFound and nothing is printed.
            If totalFine > 0 Then
                ' invoiceid2 goes to GenInvoice along with the GenInvoiceID generator, and is then
                ' passed to TransacFound and PrintInvoice. If invoicing fails, the method stops
                ' before any fine is recorded.
                If Not GenInvoice(AddressOf GenInvoiceID, invoiceid2) Then
                    MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
                    Return False
                End If
            End If

            result = TransacFound(totalFine, invoiceid2)

            If result Then
                ' Block type 4 is lifted only after TransacFound succeeds. The invoice prints only
                ' when there was a positive fine to bill.
                objPatron.DeletePatronBlock(4)
                If totalFine > 0 Then
                    Dim preport As New PrintInvoice("1", invoiceid2)
                    preport.Print()

                End If
            End If

        Catch ex As Exception
            ' Exceptions from the policy, fine, transaction or print steps all show as 03.16.3.1.
            ' The result is returned as it stood, so a print failure after a successful
            ' TransacFound still returns True.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 3, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Settles the loss through TransacOtherpay without pricing a fine. Like SaveFound, it refuses
    ''' outside the service window and lifts block 4 only on success.
    ''' </summary>
    Private Function SaveOtherPay() As Boolean

        Dim result As Boolean

        'check intime
        If CirUtil.InTimeBorrow() = False Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If

        Try
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)

            ' The block is cleared only after TransacOtherpay succeeds.
            result = TransacOtherpay()
            If result Then
                objPatron.DeletePatronBlock(4)
            End If
        Catch ex As Exception
            ' Exceptions reaching here come from Lastaction, the block removal, or the parts of
            ' TransacOtherpay outside its own transaction Try. They show as 03.16.4.1.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 4, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Closes the loss report with close type 3 and stamps the uninvoiced fine rows with invdid.
    ''' Then adds a new money row for the lost fee plus item price times multiplier, and sets the
    ''' item status to 4.
    ''' </summary>
    Public Function TransacLibAcq(ByVal invdid As String) As Boolean


        Dim result As Boolean = True

        '========== เวลาปัจจุบัน ==========
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        ' CInt on the fee label is outside any Try, so a non-numeric label raises to the caller
        ' before a connection opens. CInt also rounds half to even, e.g. "12.5" becomes 12.
        Processlost.lostfee = CInt(lbfee.Text)
        ' Amount for the new money row, e.g. lostfee 50 + ItemPrice 300 × multiply 2 = 650.
        Dim startmoney As Double = Processlost.lostfee + Processlost.ItemPrice * Processlost.multiply
        '===== บันทึกรายการ ของของเสีย =========
        Dim intfintransacid As String = ""
        Dim Conn As New DbExecute
        With Conn
            If .OpenConn Then

                Dim cm As OracleCommand = Conn.Conn.CreateCommand
                ' Every statement below shares this serializable transaction, so the loss close,
                ' money rows and item status are committed or rolled back together.
                Dim tn As OracleTransaction = Conn.Conn.BeginTransaction(IsolationLevel.Serializable)

                cm.Transaction = tn

                Try

                    '----- บันทึกข้อมูลค่าปรับ , ค่าธรรมเนียม ลงใน เกณฑ์การปรับ ( lib_cirinform )
                    strSQL = "update lib_cirinformlost set "
                    strSQL &= " closedate = :closedate "
                    strSQL &= " ,closetime = :closetime "
                    strSQL &= " ,closeofficer = :closeofficer "
                    strSQL &= " ,closetype = :closetype "
                    strSQL &= " ,lostfine = :lostfine "
                    strSQL &= " ,lostfee = :lostfee "
                    strSQL &= " ,vtcid = :vtcid "
                    strSQL &= " where cirid = :cirid "
                    ' This closes only an open loss record. If the record was already closed, no
                    ' rows match and the whole transaction is rolled back.
                    strSQL &= " and closedate is null"

                    ' This command never sets BindByName, so ODP.NET binds parameters by position.
                    ' Each Add sequence must follow the placeholder order in strSQL, whatever the
                    ' names say.
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":closedate", strDateTime(0))
                    cm.Parameters.Add(":closetime", strDateTime(1))
                    cm.Parameters.Add(":closeofficer", UserOfficer)
                    cm.Parameters.Add(":closetype", "3")
                    cm.Parameters.Add(":lostfine", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":lostfee", Processlost.lostfee.ToString)
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    ' CloseOpenReport receives the prepared command, which already carries the
                    ' transaction and the parameters above.
                    CloseOpenReport(cm)

                    '----- บันทึกข้อมูลค่าธรรมเนียมการปรับ ลงใน การเงิน ( lib_cirtransac ) -----
                    strSQL = "update lib_cirtransac set "
                    strSQL &= " paymoney = :paymoney "
                    strSQL &= " ,realpaymoney = :realpaymoney "
                    strSQL &= " ,totalmoney = :totalmoney "
                    strSQL &= " ,invoiceid = :invoiceid "
                    strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                    strSQL &= " ,transacdate = :transacdate "
                    strSQL &= " ,transactime = :transactime "
                    strSQL &= " ,transacofficer = :transacofficer "
                    strSQL &= " ,vtcid = :vtcid"
                    strSQL &= " ,cpid = :cpid"
                    strSQL &= " ,refdocid = :refdocid"
                    strSQL &= " where cirid = :cirid"
                    ' Only fine rows for this cirid without an invoice take invdid and the
                    ' ItemFine amount. If none match, the update affects zero rows and raises no
                    ' error.
                    strSQL &= " and invoiceid is null"

                    cm.Parameters.Clear()

                    cm.Parameters.Add(":paymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":realpaymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":totalmoney", "0")
                    cm.Parameters.Add(":invoiceid", invdid)
                    cm.Parameters.Add(":cirtransactypeid", "1")
                    cm.Parameters.Add(":transacdate", strDateTime(0))
                    cm.Parameters.Add(":transactime", strDateTime(1))
                    cm.Parameters.Add(":transacofficer", UserOfficer)
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cpid", cboPaymenttype.SelectedValue.ToString)
                    cm.Parameters.Add(":refdocid", txtrefdoc.Text.Trim)
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    ' fintransacid comes from lib_cirtransac_seq. The row is written with
                    ' cirfintypeid 2 and Processlost.lostid.
                    strSQL = "insert into lib_cirtransac(cirid, fintransacid, startmoney, paymoney, realpaymoney, totalmoney, "
                    strSQL &= " transacdate, transactime, transacofficer, invoiceid, userid, "
                    strSQL &= " cirtransactypeid , cirfintypeid,vtcid, cpid,refdocid,lostid)"
                    strSQL &= " values(:cirid, lib_cirtransac_seq.nextval , :startmoney, :paymoney, :realpaymoney, :totalmoney , "
                    strSQL &= " :transacdate, :transactime, :transacofficer, :invoiceid, :userid,"
                    strSQL &= " :cirtransactypeid , :cirfintypeid,:vtcid, :cpid,:refdocid,:lostid) returning fintransacid into :ufintransacid"

                    cm.Parameters.Clear()
                    cm.Parameters.Add(":cirid", Processlost.cirid)
                    cm.Parameters.Add(":startmoney", startmoney)
                    cm.Parameters.Add(":paymoney", startmoney)
                    cm.Parameters.Add(":realpaymoney", startmoney)
                    cm.Parameters.Add(":totalmoney", "0")
                    cm.Parameters.Add(":transacdate", strDateTime(0))
                    cm.Parameters.Add(":transactime", strDateTime(1))
                    cm.Parameters.Add(":transacofficer", UserOfficer)
                    cm.Parameters.Add(":invoiceid", invdid)
                    cm.Parameters.Add(":userid", Patronid)
                    cm.Parameters.Add(":cirtransactypeid", "1")
                    cm.Parameters.Add(":cirfintypeid", "2")
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cpid", cboPaymenttype.SelectedValue.ToString)
                    cm.Parameters.Add(":refdocid", txtrefdoc.Text.Trim)
                    cm.Parameters.Add(":lostid", Processlost.lostid)
                    ' Added last because it is the last placeholder under positional binding.
                    ' After ExecuteNonQuery it holds the new fintransacid, which the deposit
                    ' deduction uses.
                    cm.Parameters.Add(":ufintransacid", OracleDbType.Int64).Direction = ParameterDirection.ReturnValue

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    intfintransacid = cm.Parameters(":ufintransacid").Value.ToString
                    '----- ปรับสถานะรายการ เป็นหนังสือเสียหาย -----
                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    cm.Parameters.Clear()
                    ' The same status value 4 is written by TransacLibAcq, TransacBuy and
                    ' TransacOtherpay.
                    cm.Parameters.Add(":itemstatusid", "4")
                    cm.Parameters.Add(":itemid", Processlost.itemid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    tn.Commit()
                Catch ex As Exception
                    tn.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 5, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    result = False
                Finally
                    ' Runs on success and on failure, so the connection is always closed before
                    ' the deposit deduction below.
                    .CloseConn()
                End Try

            Else
                ' The connection did not open, so nothing was written. DbExecute's error text is
                ' shown under code 03.16.5.2.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 5, "2") + vbNewLine + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            End If

        End With

        '=  คุณสมบัติ paypolicy  "ตัดเงินจากบัตรสมาชิก"
        If result Then
            ' With payment type 2, the charge is taken from the patron's deposit after the commit,
            ' using the committed fintransacid. The amount is startmoney plus ItemFine, e.g. 650 +
            ' 20 = 670, and the deduction's result becomes the return value.
            If cboPaymenttype.SelectedValue.ToString = "2" Then
                Dim objDeposit As New CirDeposit(objPatron.rPatronid)
                result = objDeposit.PayLostFines(startmoney + Processlost.ItemFine, intfintransacid)
            Else
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Follows the same steps as TransacLibAcq, with differences: close type 2, lostitemprice
    ''' written as 0, and a money row for the lost fee only. That fee is read from
    ''' Processlost.lostfee as it already stands, not from the fee label.
    ''' </summary>
    Public Function TransacBuy(ByVal invdid As String) As Boolean


        Dim result As Boolean = True

        '========== เวลาปัจจุบัน ==========
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        '===== บันทึกรายการ ของของเสีย =========
        Dim intfintransacid As String = ""
        Dim Conn As New DbExecute
        With Conn
            If .OpenConn Then

                Dim cm As OracleCommand = Conn.Conn.CreateCommand
                Dim tn As OracleTransaction = Conn.Conn.BeginTransaction(IsolationLevel.Serializable)

                cm.Transaction = tn

                Try


                    '----- บันทึกข้อมูลค่าปรับ , ค่าธรรมเนียม ลงใน เกณฑ์การปรับ ( lib_cirinform )
                    strSQL = "update lib_cirinformlost set "
                    strSQL &= " closedate = :closedate "
                    strSQL &= " ,closetime = :closetime "
                    strSQL &= " ,closeofficer = :closeofficer "
                    strSQL &= " ,closetype = :closetype "
                    strSQL &= " ,lostitemprice = :lostitemprice "
                    strSQL &= " ,lostfine = :lostfine "
                    strSQL &= " ,lostfee = :lostfee "
                    strSQL &= " ,vtcid = :vtcid "
                    strSQL &= " where cirid = :cirid "
                    strSQL &= " and closedate is null"

                    cm.Parameters.Clear()
                    cm.Parameters.Add(":closedate", strDateTime(0))
                    cm.Parameters.Add(":closetime", strDateTime(1))
                    cm.Parameters.Add(":closeofficer", UserOfficer)
                    cm.Parameters.Add(":closetype", "2")
                    ' The item price column is set to 0 for this close type.
                    cm.Parameters.Add(":lostitemprice", "0")
                    cm.Parameters.Add(":lostfine", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":lostfee", Processlost.lostfee.ToString)
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    CloseOpenReport(cm)


                    '----- บันทึกข้อมูลค่าธรรมเนียมการปรับ ลงใน การเงิน ( lib_cirtransac ) -----
                    strSQL = "update lib_cirtransac set "
                    strSQL &= " paymoney = :paymoney "
                    strSQL &= " ,realpaymoney = :realpaymoney "
                    strSQL &= " ,totalmoney = :totalmoney "
                    strSQL &= " ,invoiceid = :invoiceid "
                    strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                    strSQL &= " ,transacdate = :transacdate "
                    strSQL &= " ,transactime = :transactime "
                    strSQL &= " ,transacofficer = :transacofficer "
                    strSQL &= " ,vtcid = :vtcid"
                    strSQL &= " ,cpid = :cpid"
                    strSQL &= " ,refdocid = :refdocid"
                    strSQL &= " where cirid = :cirid "
                    strSQL &= " and invoiceid is null"

                    cm.Parameters.Clear()

                    cm.Parameters.Add(":paymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":realpaymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":totalmoney", "0")
                    cm.Parameters.Add(":invoiceid", invdid)
                    cm.Parameters.Add(":cirtransactypeid", "1")
                    cm.Parameters.Add(":transacdate", strDateTime(0))
                    cm.Parameters.Add(":transactime", strDateTime(1))
                    cm.Parameters.Add(":transacofficer", UserOfficer)
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cpid", cboPaymenttype.SelectedValue.ToString)
                    cm.Parameters.Add(":refdocid", txtrefdoc.Text.Trim)
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()



                    strSQL = "insert into lib_cirtransac(cirid, fintransacid, startmoney, paymoney, realpaymoney, totalmoney, "
                    strSQL &= " transacdate, transactime, transacofficer, invoiceid, userid, "
                    strSQL &= " cirtransactypeid , cirfintypeid,vtcid, cpid,refdocid, lostid)"
                    strSQL &= " values(:cirid, lib_cirtransac_seq.nextval, :startmoney, :paymoney, :realpaymoney, :totalmoney , "
                    strSQL &= " :transacdate, :transactime, :transacofficer, :invoiceid, :userid,"
                    strSQL &= " :cirtransactypeid , :cirfintypeid,:vtcid, :cpid,:refdocid, :lostid) returning fintransacid into :ufintransacid"

                    cm.Parameters.Clear()
                    cm.Parameters.Add(":cirid", Processlost.cirid)
                    ' Start, pay and real-pay amounts all equal the lost fee, e.g. 50, with no
                    ' item-price part.
                    cm.Parameters.Add(":startmoney", Processlost.lostfee.ToString)
                    cm.Parameters.Add(":paymoney", Processlost.lostfee.ToString)
                    cm.Parameters.Add(":realpaymoney", Processlost.lostfee.ToString)
                    cm.Parameters.Add(":totalmoney", "0")
                    cm.Parameters.Add(":transacdate", strDateTime(0))
                    cm.Parameters.Add(":transactime", strDateTime(1))
                    cm.Parameters.Add(":transacofficer", UserOfficer)
                    cm.Parameters.Add(":invoiceid", invdid)
                    cm.Parameters.Add(":userid", Patronid)
                    cm.Parameters.Add(":cirtransactypeid", "1")
                    cm.Parameters.Add(":cirfintypeid", "2")
                    cm.Parameters.Add(":vtcid", VirtualID)
                    cm.Parameters.Add(":cpid", cboPaymenttype.SelectedValue.ToString)
                    cm.Parameters.Add(":refdocid", txtrefdoc.Text.Trim)
                    cm.Parameters.Add(":lostid", Processlost.lostid)
                    cm.Parameters.Add(":ufintransacid", OracleDbType.Int64).Direction = ParameterDirection.ReturnValue

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    intfintransacid = cm.Parameters(":ufintransacid").Value.ToString

                    '----- ปรับสถานะรายการ เป็นหนังสือเสียหาย -----
                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":itemstatusid", "4")
                    cm.Parameters.Add(":itemid", Processlost.itemid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    tn.Commit()

                Catch ex As Exception
                    tn.Rollback()
                    ' Rollback undoes the close, both money statements and the status change. The
                    ' error shows as 03.16.6.1.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 6, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    result = False
                Finally
                    .CloseConn()
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 6, "2") + vbNewLine + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            End If

        End With

        '=  คุณสมบัติ paypolicy  "ตัดเงินจากบัตรสมาชิก"
        If result Then
            If cboPaymenttype.SelectedValue.ToString = "2" Then
                Dim objDeposit As New CirDeposit(objPatron.rPatronid)
                ' The deposit deduction is lostfee plus ItemFine, e.g. 50 + 20 = 70.
                result = objDeposit.PayLostFines(Processlost.lostfee + Processlost.ItemFine, intfintransacid)
            Else
            End If
        End If


        Return result

    End Function
    ''' <summary>
    ''' Closes the loss report with close type 6 and invoices the outstanding fine rows under a
    ''' newly generated number. Then sets item status 4. It adds no money row and makes no deposit
    ''' deduction.
    ''' </summary>
    Public Function TransacOtherpay() As Boolean


        Dim result As Boolean = True
        Dim check As Integer = 0   'เพื่อเช็คว่าต้อง update atho

        '========== เวลาปัจจุบัน ==========
        Dim strDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(CChar(" "))

        '===== บันทึกรายการ จ่ายค่าทำประกัน =========

        ' Invoice...
        Dim invoiceid As String = ""
        ' The invoice number is made with GenExceptID before any connection opens. If that fails,
        ' the method returns False having written nothing.
        If Not GenInvoice(AddressOf GenExceptID, invoiceid) Then
            MessageBox.Show("ทำรายการไม่สำเร็จ โปรดทำรายการใหม่อีกครั้ง")
            Return False
        End If

        Dim Conn As New DbExecute
        With Conn
            If .OpenConn Then

                Dim cm As OracleCommand = Conn.Conn.CreateCommand
                Dim tn As OracleTransaction = Conn.Conn.BeginTransaction(IsolationLevel.Serializable)

                cm.Transaction = tn

                Try


                    '----- บันทึกข้อมูลค่าปรับ , ค่าธรรมเนียม ลงใน เกณฑ์การปรับ ( lib_cirinform )
                    strSQL = "update lib_cirinformlost set "
                    strSQL &= " closedate = :closedate "
                    strSQL &= " ,closetime = :closetime "
                    strSQL &= " ,closeofficer = :closeofficer "
                    strSQL &= " ,closetype = :closetype "

                    strSQL &= " where cirid = :cirid "
                    strSQL &= " and closedate is null"

                    cm.Parameters.Clear()
                    cm.Parameters.Add(":closedate", strDateTime(0))
                    cm.Parameters.Add(":closetime", strDateTime(1))
                    cm.Parameters.Add(":closeofficer", UserOfficer)
                    cm.Parameters.Add(":closetype", "6")
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    ' Only the close date, time, officer and type are set here. lostfine, lostfee
                    ' and vtcid keep their current values.
                    CloseOpenReport(cm)

                    '----- บันทึกข้อมูลค่าปรับ (0)  ลงใน การเงิน ( lib_cirtransac ) -----
                    strSQL = "update lib_cirtransac set "
                    strSQL &= " paymoney = :paymoney "
                    strSQL &= " ,realpaymoney = :realpaymoney "
                    strSQL &= " ,totalmoney = :totalmoney "
                    strSQL &= " ,invoiceid = :invoiceid "
                    strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                    strSQL &= " ,transacofficer = :transacofficer "
                    ' Only rows for the cirid that have no invoice yet are rewritten; rows
                    ' already invoiced keep their own invoice.
                    strSQL &= " where cirid = :cirid"
                    strSQL &= " and invoiceid is null"

                    cm.Parameters.Clear()

                    cm.Parameters.Add(":paymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":realpaymoney", Processlost.ItemFine.ToString)
                    cm.Parameters.Add(":totalmoney", "0")
                    cm.Parameters.Add(":invoiceid", invoiceid)
                    ' Type 5 is written to these rows. Unlike the other methods, this update
                    ' writes no date, time, vtcid, cpid or refdocid, so those columns keep their
                    ' earlier values.
                    cm.Parameters.Add(":cirtransactypeid", "5")
                    cm.Parameters.Add(":transacofficer", UserOfficer)
                    cm.Parameters.Add(":cirid", Processlost.cirid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    '----- ปรับสถานะรายการ เป็นหนังสือยืม -----
                    strSQL = " update lib_item"
                    strSQL &= " set itemstatusid= :itemstatusid"
                    strSQL &= " where itemid = :itemid"
                    cm.Parameters.Clear()
                    cm.Parameters.Add(":itemstatusid", "4")
                    cm.Parameters.Add(":itemid", Processlost.itemid)

                    cm.CommandText = strSQL
                    cm.ExecuteNonQuery()

                    tn.Commit()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 7, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    result = False
                    tn.Rollback()

                Finally
                    .CloseConn()
                End Try

            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 7, "2") + vbNewLine + .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            End If

        End With

        Return result

    End Function

End Class
