' Records an item as lost, works out the charges for a lost item, and cancels a loss report for
' the circulation form. PrepareProcessLost fills the lost-item panel from Processlost and decides
' which item supplies the price. It reads the collection's lost fee and multiplier through
' getlostfee, shows a total that depends on the checked radio option, and hands off to the
' matching save routine once the user confirms. TransacAddLost writes the loss as one Oracle
' transaction; GetLostCir later finds those rows through the flag values that transaction sets.
' Every method reuses the shared strSQL field, and error codes are built from "03", formid and a
' per-method number.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.PublicFunction

Partial Public Class FrmCirLostItem
    Inherits BelsaVik._inheritForm
    Implements ItfCirculation


    'บันทึกข้อมูล
    Public Function TransacAddLost(ByVal inflost As sInfLost) As Boolean
        ' The result starts as True. Only the duplicate check, an exception or a failed connection
        ' set it to False.
        TransacAddLost = True
        Dim retval As Integer = 0
        ' Server time keeps every row written below on the same stamp whatever the client clock
        ' says; after the split, CurrDate(0) holds the date part and CurrDate(1) the time part.
        Dim CurrDate() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim db As New DbExecute
        Dim lostid As String
        With db
            If .OpenConn Then
                Dim cmd = db.Conn.CreateCommand
                Dim Tran As OracleTransaction
                ' Every statement below runs on cmd inside this one Serializable transaction, so
                ' the circulation update, lost record, fine row and item status are committed or
                ' rolled back together.
                Tran = db.Conn.BeginTransaction(IsolationLevel.Serializable)
                cmd.Transaction = Tran
                Try
                    ' Guard against a second report: an open lost record (closedate null) for this
                    ' circulation makes the function return False without writing anything.
                    strSQL = "select count(*) from lib_cirinformlost"
                    strSQL &= " where cirid = :cirid"
                    strSQL &= " and closedate is null"
                    Dim dr As OracleDataReader
                    Dim r As Integer
                    With cmd
                        .Parameters.Clear()
                        .Parameters.Add(":cirid", inflost.cirid)
                        .CommandText = strSQL
                        dr = .ExecuteReader
                    End With
                    ' With no row read, r stays 0 and the loss is written.
                    If dr.Read Then
                        r = CInt(dr.GetValue(0))
                    End If
                    If r > 0 Then
                        TransacAddLost = False
                    Else
                        ' Closes the loan as returned with returntype and cirflag "4". GetLostCir
                        ' later selects on exactly these two values, so changing them here breaks
                        ' that lookup.
                        strSQL = "update lib_circulation set "
                        strSQL &= " returndate = :returndate "
                        strSQL &= " ,returntime = :returntime "
                        strSQL &= " ,returntype = :returntype "
                        strSQL &= " ,recofficer = :recofficer "
                        strSQL &= " ,itemfine = :itemfine "
                        strSQL &= " ,cirflag = :cirflag "
                        strSQL &= " ,vtcidreturn = :vtcidreturn"
                        strSQL &= " where cirid = :cirid "
                        With cmd
                            .Parameters.Clear()
                            .Parameters.Add(":returndate", CurrDate(0))
                            .Parameters.Add(":returntime", CurrDate(1))
                            .Parameters.Add(":returntype", "4")
                            .Parameters.Add(":recofficer", CirMod.UserOfficer)
                            .Parameters.Add(":itemfine", inflost.ItemFine.ToString)
                            .Parameters.Add(":cirflag", "4")
                            .Parameters.Add(":vtcidreturn", PublicVar.VirtualID)
                            .Parameters.Add(":cirid", inflost.cirid)
                            .CommandText = strSQL
                            .ExecuteNonQuery()
                        End With

                        ' The RETURNING clause hands the sequence-generated lostid back through
                        ' :rlostid, so the fine row below can reference the new lost record in the
                        ' same transaction.
                        strSQL = "insert into lib_cirinformlost(lostid, cirid, informofficer, informdate, informtime,"
                        strSQL &= " lostfee, lostfine, lostitemprice)"
                        strSQL &= " values(LIB_CIRINFORMLOST_SEQ.nextval, :cirid, :informofficer, :informdate, :informtime,"
                        strSQL &= "  :lostfee, :lostfine, :lostitemprice) return lostid into :rlostid"
                        With cmd
                            .Parameters.Clear()
                            .Parameters.Add(":cirid", inflost.cirid)
                            .Parameters.Add(":informofficer", CirMod.UserOfficer)
                            .Parameters.Add(":informdate", CurrDate(0))
                            .Parameters.Add(":informtime", CurrDate(1))
                            .Parameters.Add(":lostfee", "")
                            .Parameters.Add(":lostfine", "")
                            .Parameters.Add(":lostitemprice", inflost.ItemPrice.ToString)
                            ' The ReturnValue direction parameter is only filled after
                            ' ExecuteNonQuery, which is why lostid is read from it on the next
                            ' lines.
                            .Parameters.Add(":rlostid", OracleDbType.Int64, ParameterDirection.ReturnValue)
                            .CommandText = strSQL
                            .ExecuteNonQuery()
                            lostid = .Parameters(":rlostid").Value.ToString
                        End With
                        ' A fine row is written only for a positive fine; with a zero fine no
                        ' lib_cirtransac row exists. Start and total money are both the fine, e.g.
                        ' 20 and 20, and fin type "1" with no invoice is what GetLostCir looks for
                        ' as unpaid.
                        If inflost.ItemFine > 0 Then
                            strSQL = "insert into lib_cirtransac ( fintransacid, startmoney, totalmoney , "
                            strSQL &= " transacdate, transactime, transacofficer, "
                            strSQL &= " cirtransactypeid , cirfintypeid ,cirid,userid,lostid)"
                            strSQL &= " values(lib_cirtransac_seq.nextval, :startmoney, :totalmoney , "
                            strSQL &= " :transacdate, :transactime, :transacofficer, "
                            strSQL &= " :cirtransactypeid , :cirfintypeid ,:cirid,:userid,:lostid)"
                            With cmd
                                .Parameters.Clear()
                                .Parameters.Add(":startmoney", inflost.ItemFine.ToString)
                                .Parameters.Add(":totalmoney", inflost.ItemFine.ToString)
                                .Parameters.Add(":transacdate", CurrDate(0))
                                .Parameters.Add(":transactime", CurrDate(1))
                                .Parameters.Add(":transacofficer", CirMod.UserOfficer)
                                .Parameters.Add(":cirtransactypeid", "0")
                                .Parameters.Add(":cirfintypeid", "1")
                                .Parameters.Add(":cirid", inflost.cirid)
                                .Parameters.Add(":userid", inflost.userid)
                                .Parameters.Add(":lostid", lostid)
                                .CommandText = strSQL
                                .ExecuteNonQuery()
                            End With
                        End If
                        ' The item status change runs last in the same transaction, so it is
                        ' undone together with the rows above if any step throws.
                        strSQL = " update lib_item"
                        strSQL &= " set itemstatusid= :itemstatusid"
                        strSQL &= " where itemid = :itemid"
                        With cmd
                            .Parameters.Clear()
                            .Parameters.Add(":itemstatusid", "35")
                            .Parameters.Add(":itemid", inflost.itemid)
                            .CommandText = strSQL
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Commit is also reached on the duplicate branch, where no statement has run,
                    ' so it closes an empty transaction.
                    Tran.Commit()
                Catch ex As Exception
                    ' Rollback discards every statement already run on Tran before the message
                    ' shows code 03.formid.17.1.
                    Tran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 17, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TransacAddLost = False
                Finally
                    ' The connection is closed on every path through the Try, including after a
                    ' rollback.
                    .CloseConn()
                End Try
            Else
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 17, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TransacAddLost = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Returns the open lost record of one circulation, joined with item, bibliographic, officer
    ''' and patron data, for printing. Left joins keep the row when those details are missing, while
    ''' the inner join needs the circulation row. If an exception is thrown before GetRows assigns
    ''' the result, the empty table created first is returned.
    ''' </summary>
    Private Function getLostDetailPrint(ByVal cirid As String) As DataTable
        getLostDetailPrint = New DataTable
        Try
            strSQL = " select i.itemid, i.itemclassid, i.callno, i.barcode, "
            strSQL &= " b.title, b.author, b.edition, b.publisher, b.pubbeyear,"
            strSQL &= " c.duedate, c.cirid ,"
            ' Names are joined as first name, a space, then last name, for both the informing
            ' officer and the patron.
            strSQL &= " l.lostitemprice, l.informdate ,fm.fnamethai || ' ' || fm.lnamethai as informofficername ,"
            strSQL &= " m.fnamethai || ' ' || m.lnamethai as patronname , u.barcode as patroncode, t.pttypenamethai as patrontype "
            strSQL &= " ,ll.lostday"
            strSQL &= " from lib_cirinformlost l join lib_circulation c on l.cirid = c.cirid"
            strSQL &= " left join lib_item i on c.itemid = i.itemid "
            strSQL &= " left join lib_bibinfo b on i.bibid = b.bibid "
            strSQL &= " left join lib_ptofficer f on l.informofficer = f.officerid "
            strSQL &= " left join lib_ptmember fm on fm.memberid = f.memberid "
            strSQL &= " left join lib_ptuser u on c.userid = u.userid "
            strSQL &= " left join lib_ptmember m on u.memberid = m.memberid "
            strSQL &= " left join lib_pttype t on u.pttypeid = t.pttypeid "
            strSQL &= " Left Join lib_location ll on i.locationid = ll.locationid"
            strSQL &= " where l.cirid = :cirid "
            strSQL &= " and l.closedate is null"
            Dim SQLParams() As SQLParam = {New SQLParam(":cirid", cirid, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            getLostDetailPrint = db.GetRows(strSQL, SQLParams)
            ' The result of GetRows has already been assigned, so after the error message the
            ' caller receives whatever GetRows returned.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 15, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 15, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Reads an item's price as a Double, e.g. "250" gives 250.0. An empty value, a database error
    ''' or a value CDbl cannot convert all end at Return 0; a message is shown only for the error
    ''' and conversion cases.
    ''' </summary>
    Public Function readbookprice(ByVal itemid As String) As Double
        Try
            strSQL = "select price from lib_item where itemid = :itemid"
            Dim db As New DbExecute
            Dim val As String = db.GetResult(strSQL, New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
            If val = "" Then
                If db.GetError <> "" Then
                    ' formid fills both the third and fourth-but-one places of this error code.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, formid, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            Else
                Return CDbl(val)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, formid, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Fills the lost panel, resolves the price item and the collection fee rules, shows the total
    ''' for the chosen mode, then asks for confirmation and calls the matching save routine. It
    ''' returns True only when that save succeeds.
    ''' </summary>
    Public Function PrepareProcessLost() As Boolean
        PrepareProcessLost = False
        Dim itempricebarcode As String = ""
        Try
            txtlostbarcode.Text = Processlost.barcode
            txtlostTitle.Text = Processlost.itemname
            lblostcallno.Text = Processlost.callno
            lblostitemclass.Text = Processlost.itemclassname
            lblostcollection.Text = Processlost.Collectionname
            lbFine.Text = Processlost.ItemFine.ToString("N2")
            lbfee.Text = "0.00"
            lbMulNotFind.Text = "0.00"

            ' Loads the item that was reported lost; every later lookup starts from objItem.
            objItem = New CirItem(Processlost.itemid, True)
            If objItem Is Nothing Then
                MessageBox.Show(getMessage("ไม่พบทรัพยากรที่ระบุ"))
                Exit Function
            End If

            ' A non-empty result means this item is tied to another item that decides the price
            ' and collection. Empty means the item stands alone.
            itempricebarcode = objItem.FindMainItem
            If itempricebarcode <> "" Then
                ' A non-empty result means the tied item was already reported lost. The item then
                ' carries no price or fee, and the price item becomes that returned value.
                Dim incompanyinlost As String = objItem.IsCompanyInLost()
                Dim sitemclassname As String = CirItem.getitemclassname(itempricebarcode)
                If incompanyinlost <> "" Then
                    Processlost.NoFine = True
                    Dim displaymsg As String = "ทรัพยากรนี้ประกอบกับ ({0}) ไม่คิดราคา และค่าทำรายการ " & vbNewLine
                    displaymsg &= " เนื่องจากได้แจ้งหาย ({1}) ไว้แล้ว"
                    MessageBox.Show(getMessage(displaymsg, sitemclassname, sitemclassname), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Processlost.itemidPriceItem = incompanyinlost
                    Processlost.NoFine = True
                Else
                    ' The tied item has not been reported lost, so the charge is based on it and
                    ' NoFine stays False.
                    Processlost.NoFine = False
                    Dim displaymsg As String = ""
                    'ประกอบกับ
                    displaymsg = "ทรัพยากรนี้ประกอบกับ ({0}) " & vbNewLine
                    '"คิดราคาตาม รายการ(ชื่อทรัพยาการ)
                    displaymsg &= "คิดราคาตาม ({1})"
                    MessageBox.Show(getMessage(displaymsg, sitemclassname, sitemclassname), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Processlost.itemidPriceItem = itempricebarcode
                    Processlost.NoFine = False

                End If

            Else
                ' A standalone item has no price item, so the Select below falls back to its own
                ' collection.
                Processlost.NoFine = False
                Processlost.itemidPriceItem = ""
            End If
            Dim collectionid As String
            ' A linked price item supplies the collection. With no price item this item's own
            ' collection is used, as it is for a collection of "0".
            Select Case Processlost.itemidPriceItem
                Case ""
                    collectionid = objItem.collectionID
                Case Else
                    collectionid = CirItem.getitemcollection(Processlost.itemidPriceItem)
            End Select
            If collectionid = "0" Then collectionid = objItem.collectionID
            ' A missing row and empty columns both count as 0. CInt rounds to a whole number, e.g.
            ' feelost "50" and mullost "2" give fee 50 and multiplier 2.
            Dim dr As DataRow = getlostfee(collectionid)
            If Not IsNothing(dr) Then
                If dr("feelost").ToString <> "" Then
                    Processlost.lostfee = CInt(dr("feelost").ToString)
                Else
                    Processlost.lostfee = 0
                End If
                If dr("mullost").ToString <> "" Then
                    Processlost.multiply = CInt(dr("mullost").ToString)
                Else
                    Processlost.multiply = 0
                End If
            Else
                Processlost.lostfee = 0
                Processlost.multiply = 0
            End If
            ' A zero fee stops processing with False after showing price times multiplier and
            ' focusing the fee label. This includes a collection with no fee row.
            If Processlost.lostfee = 0 Then
                lbMulNotFind.Text = (Processlost.ItemPrice * Processlost.multiply).ToString("N2")
                MessageBox.Show(getMessage("ไม่พบข้อมูลค่าทำรายการของทรัพยากรที่ระบุ กรุณาระบุข้อมูล"))
                lbfee.Select()
                Exit Function
            End If

            lbMultiply.Text = Processlost.multiply.ToString
            lbshowprice.Text = Processlost.ItemPrice.ToString("N2")
            lbMulNotFind.Text = (Processlost.ItemPrice * Processlost.multiply).ToString("N2")
            lbfee.Text = Processlost.lostfee.ToString("N2")
            lbshowprice.Text = Processlost.ItemPrice.ToString("N2")
            lbFine.Text = Processlost.ItemFine.ToString("N2")
            ' Total is price times multiplier plus fee plus fine, e.g. price 300, multiplier 2,
            ' fee 50, fine 20 gives 600 + 50 + 20 = 670.00.
            lbFineSum.Text = ((Processlost.ItemPrice * Processlost.multiply) + Processlost.lostfee + Processlost.ItemFine).ToString("N2")
            ' Zeroing happens after the labels were filled, so later code reading Processlost sees
            ' only the fine as a charge. The sums below then drop the price and fee, e.g. 20.00
            ' for a fine of 20.
            If Processlost.NoFine Then
                Processlost.ItemPrice = 0
                Processlost.multiply = 0
                Processlost.lostfee = 0
            End If
            ' The three modes charge different parts. LibAcq shows and charges fine, fee and price
            ' times multiplier; Buy hides the price and charges fine and fee; Found hides price
            ' and fee and charges the fine only. With none checked the earlier total stays and
            ' nothing is saved.
            If rbtLibAcq.Checked Then
                lbMultiply.Show()
                lbL1price.Show()
                lbshowprice.Show()
                lbMulNotFind.Show()
                lbL1baht.Show()
                lbL2fee.Show()
                lbfee.Show()
                lbL2baht.Show()
                lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee + (Processlost.ItemPrice * Processlost.multiply)).ToString("N2")
            ElseIf rbtBuy.Checked Then
                lbMultiply.Hide()
                lbL1price.Hide()
                lbshowprice.Hide()
                lbMulNotFind.Hide()
                lbL1baht.Hide()
                lbL2fee.Show()
                lbfee.Show()
                lbL2baht.Show()
                lbFineSum.Text = (Processlost.ItemFine + Processlost.lostfee).ToString("N2")
            ElseIf rbtFound.Checked Then
                lbMultiply.Hide()
                lbL1price.Hide()
                lbshowprice.Hide()
                lbMulNotFind.Hide()
                lbL1baht.Hide()
                lbL2fee.Hide()
                lbfee.Hide()
                lbL2baht.Hide()
                lbFineSum.Text = Processlost.ItemFine.ToString("N2")
            End If

            ' Each mode asks for confirmation first; answering No returns False without saving.
            If rbtLibAcq.Checked Then
                If MessageBox.Show(getMessage("ต้องการจ่ายค่าปรับ ใช่หรือไม่?"), "", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    PrepareProcessLost = Savepay_LibAcq()
                Else
                    PrepareProcessLost = False
                End If
            ElseIf rbtBuy.Checked Then
                If MessageBox.Show(getMessage("ต้องการจ่ายค่าปรับ ใช่หรือไม่?"), "", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    PrepareProcessLost = Savepay_buy()
                Else
                    PrepareProcessLost = False
                End If
            ElseIf rbtFound.Checked Then
                If MessageBox.Show(getMessage("ต้องการบันทึกข้อมูล ใช่หรือไม่?"), "", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    PrepareProcessLost = SaveFound()
                Else
                    PrepareProcessLost = False
                End If
            End If
            ' The panel is cleared only after a successful save, so a declined or failed save
            ' leaves the values visible for another try.
            If PrepareProcessLost Then
                txtlostbarcode.Text = ""
                txtlostTitle.Text = ""
                lblostcallno.Text = ""
                lblostitemclass.Text = ""
                lblostcollection.Text = ""
                lbFine.Text = "0.00"
                lbfee.Text = "0.00"
                lbMulNotFind.Text = "0.00"
                lbMultiply.Text = ""
                lbshowprice.Text = ""
                lbFineSum.Text = "0.00"
            End If
            ' Patron lost lists are refreshed whatever the save result, but not after the early
            ' exits above.
            btnPayLost.Select()
            PatronLost()
            Me.PatronLostHistory()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 17, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of feelost and mullost for a collection. It returns Nothing when the
    ''' collection has no row, on a database error or on an exception, and PrepareProcessLost treats
    ''' that as zero fee and zero multiplier.
    ''' </summary>
    Public Function getlostfee(ByVal collectionid As String) As DataRow
        Try
            strSQL = "select feelost, mullost from lib_collection "
            strSQL &= " where collectionid  = :collectionid"
            Dim SQLParams() As SQLParam = {New SQLParam(":collectionid", collectionid, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL, SQLParams)
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 18, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            Else
                If dt.Rows.Count > 0 Then
                    Return dt.Rows(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 18, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Finds the loan of an item already closed as lost by TransacAddLost: cirflag and returntype
    ''' 4, an open lost record, and a fin type 1 transaction with no invoice. Conditions on t need a
    ''' transaction row, so a loss recorded with a zero fine is not returned. Only the first row is
    ''' used.
    ''' </summary>
    Private Function GetLostCir(ByVal itemid As String) As DataRow
        Dim dt = New DataTable
        Try
            strSQL = "select c.checkoutdate, c.userid , c.duedate, t.startmoney from lib_circulation c "
            strSQL &= " left join lib_cirinformlost l on c.cirid = l.cirid "
            strSQL &= " left join lib_cirtransac t on c.cirid = t.cirid "
            strSQL &= " where c.itemid = :itemid "
            strSQL &= " and c.cirflag = 4 "
            strSQL &= " and c.returntype = 4 "
            strSQL &= " and c.returndate is not null "
            strSQL &= " and l.closedate is null "
            strSQL &= " and t.cirfintypeid = 1 "
            strSQL &= " and t.invoiceid is null"
            Dim db As New DbExecute
            dt = db.GetRows(strSQL, New SQLParam(":itemid", itemid, OracleDbType.Varchar2, 100))
            If dt Is Nothing Then
                If db.GetError <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 19, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End If
            Else
                If dt.Rows.Count = 0 Then Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 19, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Covers the exception path, where dt may still be the empty table or a partial result.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function


    'ทำการยกเลิกการแจ้งหาย
    Private Function CancelInformLost() As Boolean
        ' Cancelling is refused outside borrowing hours, and focus goes back to the barcode box.
        If Not CirUtil.InTimeBorrow() Then
            txtBarcode.Select()
            MessageBox.Show(getMessage("ไม่อยู่ในช่วงเวลาให้บริการยืมคืน"))
            Return False
        End If
        Try
            'บันทึกการกระทำการสุดท้าย
            CirUtil.Lastaction(objPatron.rPatronid, CirUtil.Ciraction.Lost)
            ' Block type 4 is removed from the patron before the cancel transaction runs. A later
            ' failure does not bring the block back.
            objPatron.DeletePatronBlock(4)
            Dim infcircuration As CirMod.sCheckout = Circulation.readCirData(Processlost.cirid, True)
            ' The result comes from TransacCancelInformLost. An exception falls through the Catch,
            ' where the Boolean function returns its default False.
            Return TransacCancelInformLost()
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formid, 20, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
End Class
