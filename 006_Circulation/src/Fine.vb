' Computes overdue fines for circulation records and settles them as rows in lib_cirtransac, where
' each row holds one fine transaction and its type id. A Fine instance is built from a fine
' transaction id; the constructor loads that row into cfine. Pay copies the caller's amounts into
' cfine and passes them to a private step (NormalPay, ReduceFine, ExceptFine, OtherPay) that
' recomputes paymoney and Total. The step then calls a Transac routine that rewrites the row and
' either inserts a new open row (type 0) for the remaining balance or sets the circulation's
' cirflag to 1 when nothing remains. Shared helpers generate yearly numbered invoice ids under an
' exclusive table lock, with GenInvoice retrying a generator up to five times, and answer lookups
' on history and transaction states. Each write runs in its own Oracle transaction on a DbExecute
' connection; any exception rolls it back and shows an error code built from FormID.
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

''' <summary>
''' Fine Note :
'''    amount  :   เก็บจำนวนเงินตามจริง (เงินสด)
'''    paymoney:   เก็บจำนวนเงิน ปรับ ก่อน จ่ายเต็มจำนวน
'''    refMoney:   จำนวนเงินที่ได้ทำการชำระแล้ว
'''    Total   :   เงินคงเหลือค้างชำระ
'''    Note    :  TType ควรเก็บค่าเป็น integer ของเลขจ่ายเงินมากกว่า แทนที่จะเป็น string
''' </summary>
Public Class Fine
#Region "Enum,struc"

    ''' <summary>
    ''' Members take the values 0 to 6 in declaration order, and ReduceForgive and NoPay share the
    ''' values of Reduce (2) and Except (3). The literal ids written to cirtransactypeid below match
    ''' these values: 0 for the open balance row, 1 pay, 2 reduce, 3 except, 4 cancel pay, 5 other
    ''' pay, and 6 for the open rows that TransacCancelPay retires.
    ''' </summary>
    Enum eTransactype
        Save
        Pay
        Reduce
        Except
        CancelPay
        OtherPay
        CancelFine
        ReduceForgive = Reduce
        NoPay = Except
    End Enum

    ''' <summary>
    ''' In-memory copy of one lib_cirtransac row plus the patron of its circulation. In the settling
    ''' steps, paymoney is the balance before the operation, realPay or reduce is the amount taken
    ''' by it, and Total is the balance left after it. For example, a balance of 100 with 30 paid
    ''' gives paymoney 100, realPay 30 and Total 70.
    ''' </summary>
    Structure sFine
        Dim cirid As String
        Dim userid As String
        Dim finid As String
        Dim startmoney As Double
        Dim paymoney As Double
        Dim realPay As Double
        Dim reduce As Double
        Dim Total As Double
        Dim InvoiceID As String
        Dim Transactype As Integer
        Dim Fintype As Integer
        Dim TransacDate As String
        Dim TransacTime As String
        Dim Note As String
        Dim vtcid As String
        Dim cpid As String
        Dim refdocid As String

    End Structure

#End Region
    ''' <summary>
    ''' Second field of every error code this class shows, in the form 03.FormID.step.sub.
    ''' </summary>
    Const FormID As Integer = 18
    ''' <summary>
    ''' Row loaded by the constructor and changed by Pay and the private steps. When the instance is
    ''' built with id 0, it keeps the structure's default values: empty strings and zero amounts.
    ''' </summary>
    Private cfine As sFine
    Private finID As Integer
    ''' <summary>
    ''' Instance methods share this field for their SQL text. The Shared methods declare their own
    ''' local with the same name, because they cannot reach instance fields.
    ''' </summary>
    Private strSQL As String
    Private TransacType As eTransactype
    ''' <summary>
    ''' Set only by Pay, and only when a non-empty note is passed, so a note stays in place for
    ''' later calls on the same instance. The reduce, except and other-pay steps copy it into
    ''' cfine.Note, and CancelPay writes it into the new open row.
    ''' </summary>
    Private note As String
    ''' <summary>
    ''' class Fine
    ''' </summary>
    ''' <param name="finID_">(0) for new else Fine id</param>
    Public Sub New(finID_ As Integer)
        finID = finID_
        ' Id 0 skips the database read. cfine stays at default values, so a later Pay works on
        ' zero amounts.
        If finID_ = 0 Then Exit Sub
        cfine = getSFineData(finID)
    End Sub

    ''' <summary>
    '''  Pay fine
    ''' </summary>
    ''' <remarks>3/12/55 ต้องการเก็บจำนวนเงิน cash amount เปลี่ยน pay money เป็น refmoney </remarks>
    Public Function Pay(ByVal INVID As String, ByVal transtype As eTransactype, ByVal amount As Double, ByVal paymentType As String, ByVal refdocid As String, Optional ByVal note_ As String = "") As Boolean
        If IsNothing(cfine) = True Then
            Return False
        End If
        ' An empty argument leaves any note set by an earlier call in place.
        If note_ <> "" Then
            note = note_
        End If

        ' Each branch copies only the fields its step needs and returns that step's result.
        ' ReduceForgive and NoPay match the Reduce and Except cases because they share those
        ' values. Save, CancelPay and CancelFine reach Case Else, which shows a message and
        ' returns False without writing anything.
        Select Case transtype
            Case eTransactype.Pay
                cfine.realPay = amount
                cfine.InvoiceID = INVID
                cfine.cpid = paymentType
                cfine.refdocid = refdocid
                ' A payment type of "2" turns on the deposit path. After its transaction commits,
                ' TransacNormalPay then charges the paid amount to the patron's CirDeposit.
                Return NormalPay(paymentType = "2")
            Case eTransactype.Reduce
                ' Only the reduction is stored here. ReduceFine copies it into realPay and
                ' computes the new balance from paymoney.
                cfine.reduce = amount
                cfine.InvoiceID = INVID
                cfine.Note = note
                Return ReduceFine()

            Case eTransactype.Except
                ' The amount argument is not used in this case, because ExceptFine clears the
                ' whole paymoney.
                cfine.InvoiceID = INVID
                cfine.Note = note
                Return ExceptFine()

            Case eTransactype.OtherPay
                ' Unlike the Pay case, no payment type or reference document is copied, so
                ' TransacOtherPay writes neither cpid nor refdocid.
                cfine.realPay = amount
                cfine.InvoiceID = INVID
                cfine.Note = note
                Return OtherPay()
            Case Else
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาระบุประเภทการจ่ายให้ถูกต้อง"))
        End Select
        Return False

    End Function

    ''' <summary>
    ''' Returns the fine for one checkout under a FinePolicy, or 0 when the item is not late. The
    ''' day rule multiplies days late by the rate and caps the result; for example, rate 5 and cap
    ''' 50 give 15 for 3 days and 50 for 12 days, because 60 reaches the cap. A NoFine, None or
    ''' unknown policy shows a notice, unless showMsgBox is False, and gives 0.
    ''' </summary>
    Friend Shared Function CalFine(ByVal objCheckout As sCheckout, ByVal POFinecal As FinePolicy, Optional showMsgBox As Boolean = True) As Double
        Dim result As Double
        Dim DayDiff As Long = 0
        Dim hourDiff As Long = 0
        Dim returntime, due As Date
        ' With a due time, due is an exact instant parsed from "yyyyMMdd HHmmss". ParseExact
        ' throws when the stored strings do not match this format.
        If objCheckout.DueTime <> "" Then
            due = Date.ParseExact(objCheckout.Duedate & " " & objCheckout.DueTime, "yyyyMMdd HHmmss", CultureInfo.CurrentCulture)
        Else
            ' Without a due time, due is the due date at midnight.
            due = CDate(BelsaVik.Dates.DateTime.to_ShortDate(objCheckout.Duedate))
        End If

        If objCheckout.returndate <> "" Then
            ' The return time is assumed present whenever the return date is, since both are
            ' joined into one string for parsing.
            returntime = Date.ParseExact(objCheckout.returndate & " " & objCheckout.returntime, "yyyyMMdd HHmmss", CultureInfo.CurrentCulture)
        Else
            ' An item that has not been returned is measured against the current server time.
            returntime = dateserver
        End If

        ' The NoFine check runs before the fine type is examined. Return Nothing from a Double
        ' function yields 0.
        If POFinecal.fineStatus = FinePolicy.efineStatus.NoFine Then
            ' Message language is chosen by the system culture: "en" gets English and every other
            ' value gets the Thai text. The same pattern repeats in the branches below.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                If showMsgBox = True Then MessageBox.Show("No fines for this patron type", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If showMsgBox = True Then MessageBox.Show("ประเภทสมาชิกนี้ไม่คิดค่าปรับ", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return Nothing
        End If

        If POFinecal.finetype = FinePolicy.efinetype.day Then
            ' DayDiff comes from CirMod.CalDateDiff; its counting rule is defined there.
            DayDiff = CirMod.CalDateDiff(returntime, due)

            ' A fine applies only when due is strictly before midnight of the return day. An item
            ' due at midnight on the return day, or due later, gives 0. An item due at any time of
            ' the previous day counts as late.
            If due < returntime.Date Then
                ' useFinerate pairs finerate with maxfine; any other grace status pairs gracerate
                ' with maxgrace. The cap applies as soon as the product reaches it (>=), so with
                ' rate 10 and cap 30, 3 days gives exactly 30 through the cap.
                If POFinecal.graceStatus = FinePolicy.eGraceStatus.useFinerate Then
                    result = DayDiff * POFinecal.finerate
                    If (DayDiff * POFinecal.finerate >= POFinecal.maxfine) Then result = POFinecal.maxfine
                Else
                    result = DayDiff * POFinecal.gracerate
                    If DayDiff * POFinecal.gracerate >= POFinecal.maxgrace Then result = POFinecal.maxgrace
                End If

            End If

        ElseIf POFinecal.finetype = FinePolicy.efinetype.hour Then

            ' The item is loaded for its location and reserve flag, which CalTimeDiff uses to
            ' count chargeable hours.
            Dim item As New CirItem(objCheckout.itemid, True)
            Dim timeReturn As String = "000000"

            If objCheckout.DueTime <> "" Then
                timeReturn = objCheckout.DueTime
            Else
                Dim locationPolicy As LocationPolicy.sLocationOpenHour = Global.Circulation.LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, dayofweek)
                If item.Reservebook Then
                    If locationPolicy.TimeReserveCloseCheckIn <> "" Then
                        timeReturn = BelsaVik.Dates.DateTime.to_LongTime(locationPolicy.TimeReserveCloseCheckIn)
                    Else
                        timeReturn = BelsaVik.Dates.DateTime.to_LongTime(locationPolicy.TimeClose)
                    End If
                Else
                    timeReturn = BelsaVik.Dates.DateTime.to_LongTime(locationPolicy.TimeClose)
                End If
            End If


            ' Hours late come from CirMod.CalTimeDiff for the item's location and reserve status;
            ' only a positive count produces a fine. Rates and caps apply per hour in the same way
            ' as the day rule.
            hourDiff = CirMod.CalTimeDiff(item.locationID, item.Reservebook, due, returntime)
            If hourDiff > 0 Then
                If POFinecal.graceStatus = FinePolicy.eGraceStatus.useFinerate Then
                    result = hourDiff * POFinecal.finerate
                    If (hourDiff * POFinecal.finerate >= POFinecal.maxfine) Then result = POFinecal.maxfine
                Else
                    result = hourDiff * POFinecal.gracerate
                    If hourDiff * POFinecal.gracerate >= POFinecal.maxgrace Then result = POFinecal.maxgrace
                End If

            End If

        ElseIf POFinecal.finetype = FinePolicy.efinetype.None Then
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                If showMsgBox = True Then MessageBox.Show("No fines for this patron type", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If showMsgBox = True Then MessageBox.Show("ประเภทสมาชิกนี้ไม่คิดค่าปรับ", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                If showMsgBox = True Then MessageBox.Show("No fines for this patron type", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If showMsgBox = True Then MessageBox.Show("ประเภทสมาชิกนี้ไม่คิดค่าปรับ", "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the startmoney of the earliest transaction of a circulation, ordered by date and
    ''' then time. The ordering sits in the inner query because Oracle assigns ROWNUM before ORDER
    ''' BY at the same level. No row, or a null value, gives 0.
    ''' </summary>
    Public Shared Function getItemFine(ByVal cirid As String) As Double


        ' The circulation id is bound as a parameter rather than joined into the SQL text.
        Dim strSQL As String = "select startmoney from (select startmoney from lib_cirtransac where cirid = :cirid "
        strSQL &= " order by transacdate , transactime) where rownum = 1 "

        Dim params(0) As BelsaVik.Database.SQLParam
        params(0) = New BelsaVik.Database.SQLParam(":cirid", cirid, OracleDbType.Varchar2, 100)
        Dim dbe As New BelsaVik.Database.DbExecute
        Dim rlt As String = dbe.GetResult(strSQL, params)
        If rlt = "" Then
            Return 0.00
        Else
            Return CDbl(rlt)
        End If

    End Function

    ''' <summary>
    ''' Lists invoiced fine transactions, newest first, with circulation, return type, transaction
    ''' type, payment type and catalogue details. An empty patronID lists every patron. When the
    ''' query fails, an error message is shown and Nothing is returned.
    ''' </summary>
    Public Shared Function GetPayHistory(Optional ByVal patronID As String = "") As DataTable

        Dim strSQL As String = "select * from"
        strSQL &= " (select c.cirid, c.itemid,c.duedate,c.returndate "
        strSQL &= "  ,f.fintransacid,c.itemfine, f.cirtransactypeid,f.realpaymoney,f.transacdate,f.transactime,f.transacnote,f.invoiceid,f.refdocid,  "
        strSQL &= "   c.returntype, r.cirtypename, t.cirtransacname, cp.cpname "
        strSQL &= "   from lib_cirtransac f  "
        strSQL &= "   join lib_circulation c on c.cirid = f.cirid"
        strSQL &= "     left join lib_cirreturntype r on c.returntype = r.cirtypeid"
        strSQL &= "     left join lib_cirtransactype t  on f.cirtransactypeid = t.cirtransactypeid"
        strSQL &= "     left join lib_cirpaymenttype cp  on f.cpid = cp.cpid"
        strSQL &= "      where f.invoiceid      is not null"
        ' The userid clause and its parameter are added together, so the SQL text and the
        ' parameter array always agree.
        If patronID <> "" Then
            strSQL &= " and  c.userid = :userid"
        End If
        ' Excludes type 6 rows. TransacCancelPay gives the open rows it retires an invoice id of
        ' "-", so they would otherwise pass the non-null invoice filter.
        strSQL &= "      and f.cirtransactypeid <> 6 "
        strSQL &= "     order by transacdate desc,"
        strSQL &= "      transactime desc "
        strSQL &= "      ) tr"
        ' A left join, so transactions whose item has no catalogue rows still appear, with empty
        ' title and barcode columns.
        strSQL &= " left join "
        strSQL &= " (select * from (select i.itemid ,i.barcode,i.callno,ic.itemclassname, b.title ,cl.collectionname"
        strSQL &= "  from lib_item i "
        strSQL &= "  left join lib_bibinfo b on i.bibid = b.bibid "
        strSQL &= "  left join lib_itemclass ic on i.itemclassid = ic.itemclassid "
        strSQL &= "  left join lib_collection cl on i.collectionid = cl.collectionid )) bb"
        strSQL &= "  On tr.itemid = bb.itemid"

        Dim dt As DataTable
        Dim dbe As New BelsaVik.Database.DbExecute

        If patronID <> "" Then
            Dim params(0) As BelsaVik.Database.SQLParam
            params(0) = New BelsaVik.Database.SQLParam(":userid", patronID, OracleDbType.Varchar2, 100)

            dt = dbe.GetRows(strSQL, params)
        Else
            ' An empty parameter array is passed when there is no filter, because the query then
            ' has no bind variables.
            dt = dbe.GetRows(strSQL, New BelsaVik.Database.SQLParam() {})
        End If

        If dt Is Nothing Then
            If dbe.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
        Return dt
    End Function

    ''' <summary>
    ''' Reserves the next plain invoice id: a five-digit counter followed by the two-digit year,
    ''' such as 00043YY. The counter is shared with the R, E and C ids, because the query removes
    ''' those letters before finding the highest value. For example, with R00042YY as the highest id
    ''' this year, the query reads 00042YY, inum is 43, and the result is 00043YY. On failure it
    ''' returns "", which GenInvoice treats as a reason to retry.
    ''' </summary>
    Public Shared Function GenInvoiceID() As String
        Dim strSQL As String
        Dim invid As String = ""
        ' Characters two and three of CirMod.Todate form the year suffix that every id ends with.
        Dim nowyear As String = CirMod.Todate.Substring(2, 2)
        Dim dtInvoice As New DataTable
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()
            cmd.Transaction = cm
            Try
                cmd.CommandType = CommandType.Text
                ' The exclusive lock lasts until commit or rollback. It stops two sessions from
                ' reading the same highest id and inserting the same new one.
                cmd.CommandText = "lock table lib_cirinvoice in  exclusive mode "
                cmd.ExecuteNonQuery()

                strSQL = " select to_number(substr(lastid,1,5))+1 as inum ,substr(lastid,6,2) as iyear from "
                ' The letters R, O, E and C are removed and the first seven characters kept,
                ' leaving five counter digits and two year digits. substr(...,1,5) and
                ' substr(...,6,2) then split them.
                strSQL &= "(select nvl(substr(replace(replace(replace(replace(invoiceid,'R',''),'O',''),'E',''),'C',''),1,7),0) as lastid from lib_cirinvoice "
                strSQL &= "  where(invoiceid is not null)"
                ' Only ids ending in the current year's digits are considered, so the counter
                ' restarts each year.
                strSQL &= "  And invoiceid Like '%'||:nyear "
                ' Counters are zero-padded, so descending string order is also descending numeric
                ' order.
                strSQL &= " order by lastid desc)"
                strSQL &= "  where(rownum = 1)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":nyear", nowyear)
                cmd.CommandText = strSQL
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read() Then
                    Dim icnum, icyear As Integer
                    icnum = CInt(dr("inum"))
                    icyear = CInt(dr("iyear"))
                    ' A stored year below the current one starts a fresh counter at 00001;
                    ' otherwise the next counter is formatted to five digits.
                    If nowyear > icyear.ToString() Then
                        invid &= "00001"
                    Else
                        invid &= icnum.ToString("00000")
                    End If

                    invid &= nowyear

                Else
                    ' No id for this year yet, so numbering starts at 00001.
                    invid &= "00001" & nowyear
                End If
                ' Inserting the id before commit reserves it, so the next generator's query finds
                ' it while still under the same lock rules.
                strSQL = "insert into lib_cirinvoice (clientid,invoiceid)"
                strSQL &= " values( :clientid, :invoiceid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":clientid", CirMod.Clientid)
                cmd.Parameters.Add(":invoiceid", invid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cm.Commit()

            Catch ex As Exception
                ' The rollback undoes the insert and releases the table lock. The caller gets ""
                ' after the message.
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "2", "1") & " " & ex.Message(), "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                invid = ""
            Finally
                ' Runs on both the success and failure paths, closing the connection that OpenConn
                ' opened.
                dbe.CloseConn()
            End Try
        End If
        Return invid

    End Function

    ''' <summary>
    ''' Same numbering as GenInvoiceID, with the shared counter, but the id gets an R prefix. For
    ''' example, if the highest id this year is 00007YY, the result is R00008YY.
    ''' </summary>
    Public Shared Function GenReduceID() As String
        Dim strSQL As String
        Dim invid As String = ""
        Dim nowyear As String = CirMod.Todate.Substring(2, 2)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()

            cmd.Transaction = cm
            Try
                cmd.CommandText = "lock table lib_cirinvoice in  exclusive mode "
                cmd.ExecuteNonQuery()
                strSQL = " select to_number(substr(lastid,1,5))+1 as inum ,substr(lastid,6,2) as iyear from "
                strSQL &= "(select nvl(substr(replace(replace(replace(replace(invoiceid,'R',''),'O',''),'E',''),'C',''),1,7),0) as lastid from lib_cirinvoice "
                strSQL &= "  where(invoiceid is not null)"
                strSQL &= "  And invoiceid Like '%'||:nyear "
                strSQL &= " order by lastid desc)"
                strSQL &= "  where(rownum = 1)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":nyear", nowyear)
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read() Then
                    Dim icnum, icyear As Integer
                    icnum = CInt(dr("inum"))
                    icyear = CInt(dr("iyear"))
                    If nowyear > icyear.ToString() Then
                        invid &= "00001"
                    Else
                        invid &= icnum.ToString("00000")
                    End If
                    invid &= nowyear
                Else
                    invid &= "00001" & nowyear
                End If
                ' The prefix is added after the counter and year are built, so the stored id has
                ' eight characters.
                invid = "R" & invid
                strSQL = "insert into lib_cirinvoice (clientid,invoiceid) "
                strSQL &= " values( :clientid, :invoiceid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":clientid", CirMod.Clientid)
                cmd.Parameters.Add(":invoiceid", invid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                ' The error step is 3, which tells this generator's failures apart from the other
                ' generators' in the shown code.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "3", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                invid = ""
            Finally
                dbe.CloseConn()
            End Try
        End If
        Return invid

    End Function

    ''' <summary>
    ''' Reserves an id prefixed with O. Unlike the other generators, its query skips every id
    ''' starting with R, E, O or C, so its counter follows only plain ids. For example, with 00005YY
    ''' and R00009YY present, the result is O00006YY.
    ''' </summary>
    Public Shared Function GenOtherpayID() As String
        Dim strSQL As String
        Dim invid As String = ""
        Dim nowyear As String = CirMod.Todate.Substring(2, 2)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()

            cmd.Transaction = cm
            Try
                cmd.CommandText = "lock table lib_cirinvoice in  exclusive mode "
                cmd.ExecuteNonQuery()
                strSQL = " select to_number(substr(lastid,1,5))+1 as inum ,substr(lastid,6,2) as iyear from "
                ' No letters are removed here, because the filter below already leaves only ids
                ' without those prefixes.
                strSQL &= " (select nvl(invoiceid,0) as lastid from lib_cirinvoice "
                strSQL &= " where(invoiceid is not null)"
                strSQL &= " and invoiceid not like 'R%' and invoiceid not like 'E%' AND invoiceid NOT LIKE 'O%' AND invoiceid NOT LIKE 'C%'"
                strSQL &= " and invoiceid like '%'||:nyear "
                strSQL &= " order by invoiceid desc)"
                strSQL &= " where(rownum = 1)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":nyear", nowyear)
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read() Then
                    Dim icnum, icyear As Integer
                    icnum = CInt(dr("inum"))
                    icyear = CInt(dr("iyear"))
                    If nowyear > icyear.ToString() Then
                        invid &= "00001"
                    Else
                        invid &= icnum.ToString("00000")
                    End If
                    invid &= nowyear
                Else
                    invid &= "00001" & nowyear
                End If

                invid = "O" & invid
                strSQL = "insert into lib_cirinvoice (clientid,invoiceid) "
                strSQL &= " values( :clientid, :invoiceid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":clientid", CirMod.Clientid)
                cmd.Parameters.Add(":invoiceid", invid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "8", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                invid = ""
            Finally
                dbe.CloseConn()
            End Try
        End If
        Return invid
    End Function

    ''' <summary>
    ''' Reserves an id prefixed with E, using the same shared counter and locking as GenInvoiceID. A
    ''' failure reports error step 4.
    ''' </summary>
    Public Shared Function GenExceptID() As String
        Dim strSQL As String
        Dim invid As String = ""
        Dim nowyear As String = CirMod.Todate.Substring(2, 2)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()

            cmd.Transaction = cm
            Try
                cmd.CommandText = "lock table lib_cirinvoice in  exclusive mode "
                cmd.ExecuteNonQuery()
                strSQL = " select to_number(substr(lastid,1,5))+1 as inum ,substr(lastid,6,2) as iyear from "
                strSQL &= "(select nvl(substr(replace(replace(replace(replace(invoiceid,'R',''),'O',''),'E',''),'C',''),1,7),0) as lastid from lib_cirinvoice "
                strSQL &= "  where(invoiceid is not null)"
                strSQL &= "  And invoiceid Like '%'||:nyear "
                strSQL &= " order by lastid desc)"
                strSQL &= "  where(rownum = 1)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":nyear", nowyear)
                cmd.CommandText = strSQL
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read() Then
                    Dim icnum, icyear As Integer
                    icnum = CInt(dr("inum"))
                    icyear = CInt(dr("iyear"))
                    If nowyear > icyear.ToString() Then
                        invid &= "00001"
                    Else
                        invid &= icnum.ToString("00000")
                    End If
                    invid &= nowyear

                Else
                    invid &= "00001" & nowyear
                End If
                invid = "E" & invid
                strSQL = "insert into lib_cirinvoice (clientid,invoiceid) "
                strSQL &= " values(:clientid, :invoiceid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":clientid", CirMod.Clientid)
                cmd.Parameters.Add(":invoiceid", invid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "4", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                invid = ""
            Finally
                dbe.CloseConn()
            End Try
        End If
        Return invid
    End Function

    ''' <summary>
    ''' Reserves an id prefixed with C, using the same shared counter and locking as GenInvoiceID.
    ''' </summary>
    Public Shared Function GenCencelFineID() As String
        Dim strSQL As String
        Dim invid As String = ""
        Dim nowyear As String = CirMod.Todate.Substring(2, 2)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()

            cmd.Transaction = cm
            Try
                cmd.CommandText = "lock table lib_cirinvoice in  exclusive mode "
                cmd.ExecuteNonQuery()
                strSQL = " select to_number(substr(lastid,1,5))+1 as inum ,substr(lastid,6,2) as iyear from "
                strSQL &= "(select nvl(substr(replace(replace(replace(replace(invoiceid,'R',''),'O',''),'E',''),'C',''),1,7),0) as lastid from lib_cirinvoice "
                strSQL &= "  where(invoiceid is not null)"
                strSQL &= "  And invoiceid Like '%'||:nyear "
                strSQL &= " order by lastid desc)"
                strSQL &= "  where(rownum = 1)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":nyear", nowyear)
                Dim dr As OracleDataReader = cmd.ExecuteReader
                If dr.Read() Then
                    Dim icnum, icyear As Integer
                    icnum = CInt(dr("inum"))
                    icyear = CInt(dr("iyear"))
                    If nowyear > icyear.ToString() Then
                        invid &= "00001"
                    Else
                        invid &= icnum.ToString("00000")
                    End If
                    invid &= nowyear

                Else
                    invid &= "00001" & nowyear
                End If
                invid = "C" & invid
                strSQL = "insert into lib_cirinvoice (clientid,invoiceid) "
                strSQL &= " values( :clientid, :invoiceid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":clientid", CirMod.Clientid)
                cmd.Parameters.Add(":invoiceid", invid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "8", "1") & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                invid = ""
            Finally
                dbe.CloseConn()
            End Try
        End If
        Return invid
    End Function

    ''' <summary>
    ''' True when any row of the same circulation as the given fine transaction has type 2 (reduce).
    ''' The circulation is found through a subquery on the transaction id. A database error shows a
    ''' message, and the method then returns from the parsed count.
    ''' </summary>
    Public Shared Function IsPrevReduced(ByVal Finid As String) As Boolean

        Dim cnt As Integer = 0
        Dim strSQL As String

        strSQL = " select count(fintransacid) from lib_cirtransac "
        strSQL &= " where cirid = "
        strSQL &= " (select cirid from lib_cirtransac "
        strSQL &= " where fintransacid = :fintransacid )"
        strSQL &= " and cirtransactypeid = :cirtransactypeid "
        Dim param(1) As BelsaVik.Database.SQLParam
        param(0) = New BelsaVik.Database.SQLParam(":fintransacid", Finid, OracleDbType.Varchar2, 100)
        ' 2 is eTransactype.Reduce, passed as a string to match the Varchar2 binding.
        param(1) = New BelsaVik.Database.SQLParam(":cirtransactypeid", 2.ToString, OracleDbType.Varchar2, 100)
        Dim dbe As New BelsaVik.Database.DbExecute
        cnt = CInt(dbe.GetResult(strSQL, param))
        If dbe.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "5", "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

#Region "local function"

    ''' <summary>
    ''' Returns the raw row set for one fine transaction. Nothing is returned after a database
    ''' error, in which case a message is shown.
    ''' </summary>
    Private Function getFineData(ByVal finID As Integer) As DataTable
        strSQL = " select * from lib_cirtransac where fintransacid = :fintransacid "

        Dim params(0) As BelsaVik.Database.SQLParam
        params(0) = New BelsaVik.Database.SQLParam(":fintransacid", finID.ToString(), OracleDbType.Varchar2, 100)
        Dim dbExe As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = dbExe.GetRows(strSQL, params)
        If dt Is Nothing Then
            If dbExe.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "6", "1") & ControlChars.CrLf & dbExe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

        End If

        Return dt
    End Function

    ''' <summary>
    ''' Loads a fine transaction and the patron of its circulation record.
    ''' </summary>
    ''' <param name="finID"></param>
    ''' <returns>sFine Structure</returns>
    Private Function getSFineData(ByVal finID As Integer) As sFine
        ' Maps one fine transaction and its circulation's patron into an sFine. The join aliases
        ' lib_circulation.userid as cuserid so it does not clash with lib_cirtransac's own userid
        ' column. The id must match a joined row, because the first row is read directly; a failed
        ' query returns the default structure after a message.
        Dim result As New sFine
        Dim dt As New DataTable
        strSQL = " select lib_cirtransac.*, lib_circulation.userid cuserid from lib_cirtransac, lib_circulation "
        strSQL &= "  where lib_cirtransac.fintransacid = :fintransacid  "
        strSQL &= "  and lib_cirtransac.cirid = lib_circulation.cirid "
        Dim params(0) As BelsaVik.Database.SQLParam
        params(0) = New BelsaVik.Database.SQLParam(":fintransacid", finID.ToString(), OracleDbType.Varchar2, 100)
        Dim dbExe As New BelsaVik.Database.DbExecute
        dt = dbExe.GetRows(strSQL, params)
        If dt Is Nothing Then
            If dbExe.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "7", "1") & ControlChars.CrLf & dbExe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        Else
            ' startmoney, cirtransactypeid and cirfintypeid are converted directly, so these
            ' columns must not be null. The columns that may be null are handled below.
            With dt.Rows(0)
                result.finid = .Item("fintransacid").ToString
                result.cirid = .Item("cirid").ToString
                result.userid = .Item("cuserid").ToString
                result.startmoney = CDbl(.Item("startmoney"))
                result.Transactype = CInt(.Item("cirtransactypeid"))
                result.Fintype = CInt(.Item("cirfintypeid"))
                result.TransacDate = .Item("transacdate").ToString
                result.TransacTime = .Item("transactime").ToString
                result.Note = .Item("transacnote").ToString
            End With

            ' A null column turns into "" through ToString, so each nullable amount falls back to
            ' 0 and each nullable id falls back to "".
            If dt.Rows(0)("paymoney").ToString() = "" Then
                result.paymoney = 0
            Else
                result.paymoney = CDbl(dt.Rows(0)("paymoney"))
            End If
            If dt.Rows(0)("realpaymoney").ToString() = "" Then
                result.realPay = 0
            Else
                result.realPay = CDbl(dt.Rows(0)("realpaymoney"))
            End If
            If dt.Rows(0)("totalmoney").ToString() = "" Then
                result.Total = 0
            Else
                result.Total = CDbl(dt.Rows(0)("totalmoney"))
            End If
            If dt.Rows(0)("invoiceid").ToString() = "" Then
                result.InvoiceID = ""
            Else
                result.InvoiceID = dt.Rows(0)("invoiceid").ToString()
            End If
            '20 nov 2012
            If dt.Rows(0)("vtcid").ToString() = "" Then
                result.vtcid = ""
            Else
                result.vtcid = dt.Rows(0)("vtcid").ToString()
            End If
            If dt.Rows(0)("cpid").ToString() = "" Then
                result.cpid = ""
            Else
                result.cpid = dt.Rows(0)("cpid").ToString()
            End If
            If dt.Rows(0)("refdocid").ToString() = "" Then
                result.refdocid = ""
            Else
                result.refdocid = dt.Rows(0)("refdocid").ToString()
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Pays part or all of the open balance. With Total 100 and realPay 30, paymoney becomes 100
    ''' and Total becomes 70, so TransacNormalPay marks this row paid and inserts an open row of 70.
    ''' Paying 100 leaves Total 0, which closes the circulation instead. An amount of zero shows a
    ''' message and writes nothing.
    ''' </summary>
    Private Function NormalPay(Optional ByVal paydeposit As Boolean = False) As Boolean
        If cfine.realPay = 0 Then MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาระบุจำนวนเงินที่ต้องการจ่าย")) : Return False
        cfine.paymoney = cfine.Total
        cfine.Total = cfine.paymoney - cfine.realPay
        Return TransacNormalPay(paydeposit, cfine)

    End Function

    ''' <summary>
    ''' Reduces the fine. The new balance is worked out from the loaded paymoney, not from Total.
    ''' For example, paymoney 100 with a reduction of 20 gives realPay 20 and Total 80, and
    ''' SaveReduce then inserts an open row of 80. A reduction of zero shows a message and writes
    ''' nothing.
    ''' </summary>
    Private Function ReduceFine(Optional ByVal paydeposit As Boolean = False) As Boolean
        If cfine.reduce = 0 Then MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาระบุจำนวนเงินที่ต้องการลดหย่อน")) : Return False
        cfine.realPay = cfine.reduce
        cfine.Total = cfine.paymoney - cfine.reduce
        Return SaveReduce(cfine)

    End Function
    ''' <summary>
    ''' Excepts the whole fine. The full paymoney is recorded as taken and Total is set to 0, so
    ''' TransacExcept always closes the circulation.
    ''' </summary>
    Private Function ExceptFine() As Boolean
        cfine.paymoney = cfine.paymoney
        cfine.realPay = cfine.paymoney
        cfine.Total = 0
        Return TransacExcept(cfine)

    End Function

    ''' <summary>
    ''' Uses the same arithmetic as NormalPay, but without the deposit path. With Total 100 and
    ''' realPay 30, the row is saved as type 5 with totalmoney 70.
    ''' </summary>
    Public Function OtherPay() As Boolean
        If cfine.realPay = 0 Then MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กรุณาระบุจำนวนเงินที่ต้องการจ่าย")) : Return False
        cfine.paymoney = cfine.Total
        cfine.Total = cfine.paymoney - cfine.realPay
        Return TransacOtherPay(cfine)
    End Function

    ''' <summary>
    ''' True when this exact transaction row has type 2. IsPrevReduced, by contrast, checks every
    ''' row of the circulation. An empty result gives False.
    ''' </summary>
    Public Shared Function IsReduceTransac(ByVal finid As String) As Boolean
        Dim strSQL As String

        strSQL = " select count(*) from lib_cirtransac "
        strSQL &= " where fintransacid = :fintransacid "
        strSQL &= " and cirtransactypeid = :cirtransactypeid "
        Dim param(1) As BelsaVik.Database.SQLParam
        param(0) = New BelsaVik.Database.SQLParam(":fintransacid", finid, OracleDbType.Varchar2, 100)
        param(1) = New BelsaVik.Database.SQLParam(":cirtransactypeid", 2.ToString, OracleDbType.Varchar2, 100)
        Dim dbe As New BelsaVik.Database.DbExecute
        Dim cnt As String = dbe.GetResult(strSQL, param)
        If dbe.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "16", "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If cnt <> "" AndAlso CInt(cnt) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 2013 Nov 23. add doc  <br/>
    ''' </summary>
    ''' <param name="finid">param1 fine id </param>
    ''' <returns>transaction type id</returns>
    Public Shared Function getTransactiontype(ByVal finid As String) As String
        Dim strSQL As String

        strSQL = " select cirtransactypeid from lib_cirtransac "
        strSQL &= " where fintransacid = :fintransacid "
        Dim dbe As New BelsaVik.Database.DbExecute
        Dim transactype As String = dbe.GetResult(strSQL, {New BelsaVik.Database.SQLParam(":fintransacid", finid, OracleDbType.Varchar2, 100)})
        If dbe.GetError <> "" Then
            ' The error code's third field is FormID itself, instead of a separate step number.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, FormID, "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return transactype

    End Function
    ''' <summary>
    ''' Created: 2013 dec doc  <br/>
    '''Or select cirid  from lib_cirtransac where fintransacid = :fintransacid
    '''has row where cirid = ( ) and cirtransctype = reduce
    '''ถ้ามี แสดงว่าallready reduce ไปแล้ว
    ''' </summary>
    Public Function IsCirIDInReduce(ByVal finid As String) As sFine
        Dim result As New sFine
        strSQL = " select * from lib_cirtransac "
        strSQL &= " where cirid = ( select cirid  from lib_cirtransac where fintransacid = :fintransacid )"
        strSQL &= " and cirtransactypeid = :cirtransactypeid "
        Dim param(1) As BelsaVik.Database.SQLParam
        param(0) = New BelsaVik.Database.SQLParam(":fintransacid", finid, OracleDbType.Varchar2, 100)
        param(1) = New BelsaVik.Database.SQLParam(":cirtransactypeid", 2.ToString, OracleDbType.Varchar2, 100)
        Dim dbe As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = dbe.GetRows(strSQL, param)
        If dt Is Nothing Then
            If dbe.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 8, "1") & " " & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Assigning Nothing to a structure resets every field to its default; it never
                ' produces a null reference.
                result = Nothing
            End If
        ElseIf dt.Rows.Count = 0 Then
            result = Nothing
        ElseIf dt.Rows.Count > 0 Then

            With dt.Rows(0)
                result.finid = .Item("fintransacid").ToString
                result.cirid = .Item("cirid").ToString
                result.startmoney = CDbl(.Item("startmoney"))
                result.Transactype = CInt(.Item("cirtransactypeid"))
                result.Fintype = CInt(.Item("cirfintypeid"))
                result.paymoney = CDbl(.Item("paymoney"))
                result.realPay = CDbl(.Item("realpaymoney"))
                result.Total = CDbl(.Item("totalmoney"))
                result.InvoiceID = .Item("invoiceid").ToString
                result.TransacDate = .Item("transacdate").ToString
                result.TransacTime = .Item("transactime").ToString
                result.Note = .Item("transacnote").ToString
                ' The patron here comes from lib_cirtransac.userid, whereas getSFineData takes it
                ' from the circulation record.
                result.userid = .Item("userid").ToString
            End With

        End If
        Return result
    End Function


    ''' <summary>
    ''' True when this transaction row has type 4, meaning TransacCancelPay has already marked it
    ''' cancelled.
    ''' </summary>
    Public Shared Function IsAlreadyCancelPay(ByVal finid As String) As Boolean
        Dim cnt As Integer = 0
        Dim strSQL As String

        strSQL = " select count(*) from lib_cirtransac "
        strSQL &= " where fintransacid = :fintransacid "
        strSQL &= " and cirtransactypeid = :cirtransactypeid"
        Dim param(1) As BelsaVik.Database.SQLParam
        param(0) = New BelsaVik.Database.SQLParam(":fintransacid", finid, OracleDbType.Varchar2, 100)
        param(1) = New BelsaVik.Database.SQLParam(":cirtransactypeid", 4.ToString, OracleDbType.Varchar2, 100)
        Dim dbe As New BelsaVik.Database.DbExecute
        cnt = CInt(dbe.GetResult(strSQL, param))
        If dbe.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "15", "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If cnt > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sums totalmoney over the open rows (type 0) of a circulation, and nvl turns an empty sum
    ''' into 0. After a payment of 30 on a 100 balance, the single open row gives 70.
    ''' </summary>
    Public Function CurrentTotal(ByVal cirid As String) As Double

        strSQL = "select nvl(sum(totalmoney),0) total from lib_cirtransac "
        strSQL &= " where cirid = :cirid and cirtransactypeid = :cirtransactypeid"

        Dim param(1) As BelsaVik.Database.SQLParam
        param(0) = New BelsaVik.Database.SQLParam(":cirid", cirid, OracleDbType.Varchar2, 100)
        param(1) = New BelsaVik.Database.SQLParam(":cirtransactypeid", 0.ToString, OracleDbType.Varchar2, 100)

        Dim dbe As New BelsaVik.Database.DbExecute
        Dim total As Double = CDbl(dbe.GetResult(strSQL, param))
        If dbe.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "17", "1") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return total
    End Function

    ''' <summary>
    ''' Reverses the payment loaded in cfine. The new open balance is the current open total plus
    ''' the amount that was paid. For example, 30 paid on a fine of 100 leaves an open row of 70, so
    ''' cancelling gives paymoney and Total of 100. The reduce lookups only choose between branches;
    ''' every branch computes this amount the same way and calls TransacCancelPay with the same
    ''' arguments.
    ''' </summary>
    Public Function CancelPay() As Boolean
        Dim cpay As New sFine
        ' Resets the structure to defaults, so fields not set below, such as InvoiceID and finid,
        ' stay empty.
        cpay = Nothing
        cpay.cirid = cfine.cirid
        cpay.startmoney = cfine.startmoney
        ' Save is 0, the open-balance type that the new row will carry.
        cpay.Transactype = eTransactype.Save
        cpay.Fintype = cfine.Fintype
        cpay.realPay = 0
        cpay.Note = note
        cpay.userid = cfine.userid
        Dim reduceTransac As New sFine
        reduceTransac = Nothing
        reduceTransac = IsCirIDInReduce(cfine.finid)

        ' A realPay of 0 means IsCirIDInReduce found no reduce row for this circulation.
        If reduceTransac.realPay = 0 Then
            cpay.paymoney = CurrentTotal(cfine.cirid) + cfine.realPay
            cpay.Total = cpay.paymoney


            Return TransacCancelPay(cpay, cfine)
        Else
            If IsReduceTransac(cfine.finid) Then
                cpay.paymoney = CurrentTotal(cfine.cirid) + cfine.realPay
                cpay.Total = cpay.paymoney

                Return TransacCancelPay(cpay, cfine)
            Else
                cpay.paymoney = CurrentTotal(cfine.cirid) + cfine.realPay
                cpay.Total = cpay.paymoney
                Return TransacCancelPay(cpay, cfine)
            End If
        End If


    End Function

#Region "Transaction"
    ''' <summary>
    ''' Cancel fine for los please use lib_cirtransac, cirtransactype = 'cancelfine'.  <br/>
    ''' This class is changed to used stuct instead of fine table.  <br/>
    ''' If we based on fine table.  <br/>
    ''' There is some problem about deposit !!  <br/>
    ''' </summary>
    Private Function TransacNormalPay(ByVal paydeposit As Boolean, ByVal currentpay As sFine) As Boolean
        Dim result As Boolean = True
        Dim recordcount As Integer = 0
        ' Server time is formatted with Oracle's hh24miss and split on the space into date and
        ' time parts, so every row written by this call shares one timestamp.
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()
            cmd.Transaction = cm
            Try
                strSQL = " update lib_cirtransac set "
                strSQL &= " paymoney = :paymoney "
                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,vtcid = :vtcid"
                ''<23 nov 2012>Add component
                strSQL &= " ,cpid = :cpid"
                strSQL &= " ,refdocid = :refdocid"
                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":paymoney", currentpay.paymoney.ToString())
                cmd.Parameters.Add(":realpaymoney", currentpay.realPay.ToString)
                cmd.Parameters.Add(":totalmoney", currentpay.Total.ToString())
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                ' 1 is eTransactype.Pay.
                cmd.Parameters.Add(":cirtransactypeid", 1.ToString)
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                ''<23 nov 2012>Add component
                cmd.Parameters.Add(":cpid", currentpay.cpid)
                cmd.Parameters.Add(":refdocid", currentpay.refdocid)

                cmd.Parameters.Add(":fintransacid", currentpay.finid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ' Only an exact zero balance closes the circulation; any other value goes to the
                ' new open row.
                If currentpay.Total = 0 Then
                    strSQL = "update lib_circulation set cirflag = 1 where cirid  = :cirid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                Else
                    ' The new open row has no invoice id or real payment; its paymoney and
                    ' totalmoney both equal the remainder, so CurrentTotal and the next payment
                    ' read it as the balance.
                    strSQL = "insert into lib_cirtransac (fintransacid, cirid, cirtransactypeid, cirfintypeid,"
                    strSQL &= " startmoney, paymoney, totalmoney, transacdate, transactime, transacofficer,userid)"
                    strSQL &= " values(lib_cirtransac_seq.nextval, :cirid, :cirtransactypeid, :cirfintypeid,"
                    strSQL &= " :startmoney, :paymoney, :totalmoney, :transacdate, :transactime, :transacofficer,:userid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.Parameters.Add(":cirtransactypeid", "0")
                    cmd.Parameters.Add(":cirfintypeid", currentpay.Fintype.ToString())
                    cmd.Parameters.Add(":startmoney", currentpay.startmoney.ToString())
                    cmd.Parameters.Add(":paymoney", currentpay.Total.ToString())
                    cmd.Parameters.Add(":totalmoney", currentpay.Total.ToString())
                    cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                    cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                    cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":userid", currentpay.userid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If
                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "10", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
            If result = True Then
                ' The deposit charge uses the paid amount and this transaction's id. It only runs
                ' when the database part succeeded.
                If paydeposit Then
                    Dim deposit As New Global.Circulation.CirDeposit(currentpay.userid)
                    result = deposit.PayFines(currentpay.realPay, currentpay.finid)
                End If
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "10", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result
    End Function
    ''' <summary>
    ''' NOT USE
    ''' </summary>
    Private Function TransacReduce(ByVal paydeposit As Boolean, ByVal currentpay As sFine) As Boolean
        Dim result As Boolean = True
        Dim recordcount As Integer = 0
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()
            cmd.Transaction = cm
            Try
                Dim ufintransacid As String = ""
                strSQL = " update lib_cirtransac set "
                strSQL &= " paymoney = :paymoney "
                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                '<Nov 23 2012>, Add component
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,transacnote = :transacnote "
                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " ,cpid = :cpid"
                strSQL &= " ,refdocid = :refdocid"

                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":paymoney", currentpay.paymoney - currentpay.reduce)
                cmd.Parameters.Add(":realpaymoney", currentpay.realPay)
                cmd.Parameters.Add(":totalmoney", currentpay.Total)
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                '<Nov 23 2012>, Add component
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":transacnote", currentpay.Note)

                cmd.Parameters.Add(":cirtransactypeid", 1.ToString)
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                cmd.Parameters.Add(":cpid", currentpay.cpid)
                cmd.Parameters.Add(":refdocid", currentpay.refdocid)
                cmd.Parameters.Add(":fintransacid", currentpay.finid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                strSQL = "insert into lib_cirtransac (fintransacid ,cirid,cirtransactypeid,cirfintypeid,"
                strSQL &= " startmoney, paymoney, realpaymoney, totalmoney, invoiceid, transacdate, transactime, transacofficer,userid)"
                strSQL &= " values(lib_cirtransac_seq.nextval ,:cirid, :cirtransactypeid, :cirfintypeid,"
                ' The RETURNING clause sends the sequence value of the inserted row back through
                ' the :ufintransacid output parameter.
                strSQL &= " :startmoney, :paymoney, :realpaymoney, :totalmoney, :invoiceid, :transacdate, :transactime, :transacofficer,:userid) returning fintransacid into :ufintransacid"

                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirid", currentpay.cirid)
                cmd.Parameters.Add(":cirtransactypeid", 2.ToString())
                cmd.Parameters.Add(":cirfintypeid", currentpay.Fintype.ToString())
                cmd.Parameters.Add(":startmoney", currentpay.startmoney.ToString())
                cmd.Parameters.Add(":paymoney", currentpay.reduce.ToString())
                cmd.Parameters.Add(":realpaymoney", currentpay.reduce.ToString())
                cmd.Parameters.Add(":totalmoney", "0")
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":userid", currentpay.userid)
                cmd.Parameters.Add(":ufintransacid", OracleDbType.Int64).Direction = ParameterDirection.ReturnValue
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                ufintransacid = cmd.Parameters(":ufintransacid").Value.ToString

                If currentpay.Total = 0 Then
                    strSQL = "update lib_circulation set cirflag = 1 where cirid = :cirid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                Else
                    strSQL = "insert into lib_cirtransac (fintransacid, cirid, cirtransactypeid, cirfintypeid,"
                    strSQL &= " startmoney, paymoney, totalmoney, transacdate, transactime, transacofficer,userid)"
                    strSQL &= " values( lib_cirtransac_seq.nextval, :cirid, :cirtransactypeid, :cirfintypeid,"
                    strSQL &= " :startmoney, :paymoney, :totalmoney, :transacdate, :transactime, :transacofficer,:userid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.Parameters.Add(":cirtransactypeid", 0.ToString())
                    cmd.Parameters.Add(":cirfintypeid", currentpay.Fintype)

                    cmd.Parameters.Add(":startmoney", currentpay.startmoney)
                    cmd.Parameters.Add(":paymoney", currentpay.Total)
                    cmd.Parameters.Add(":totalmoney", currentpay.Total)
                    cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                    cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                    cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":userid", currentpay.userid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If
                If paydeposit Then
                    Dim deposit As New Global.Circulation.CirDeposit(currentpay.userid)
                    result = deposit.PayFines(currentpay.realPay, ufintransacid)
                End If
                cm.Commit()

            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "11", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "11", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Used by ReduceFine. It turns the loaded row itself into a reduce record (type 2): paymoney
    ''' and realpaymoney both hold the reduction and totalmoney holds what is left. It then closes
    ''' the circulation or inserts an open row for the remainder, in one transaction. For example, a
    ''' reduction of 20 on 100 leaves a row showing 20, 20 and 80 and a new open row of 80.
    ''' </summary>
    Private Function SaveReduce(ByVal currentpay As sFine) As Boolean
        Dim result As Boolean = True
        Dim recordcount As Integer = 0
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()
            cmd.Transaction = cm
            Try
                Dim ufintransacid As String = ""

                strSQL = " update lib_cirtransac set "
                strSQL &= " paymoney = :paymoney "
                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                '<Nov 23 2012>, Add component
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,transacnote = :transacnote "
                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " ,cpid = :cpid"
                strSQL &= " ,refdocid = :refdocid"

                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":paymoney", currentpay.reduce.ToString())
                cmd.Parameters.Add(":realpaymoney", currentpay.reduce.ToString())
                cmd.Parameters.Add(":totalmoney", currentpay.Total)
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                '<Nov 23 2012>, Add component
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":transacnote", currentpay.Note)

                cmd.Parameters.Add(":cirtransactypeid", 2.ToString)
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                ' The payment type is fixed to "1" and the reference document cleared; no values
                ' come from the caller for a reduction.
                cmd.Parameters.Add(":cpid", "1")
                cmd.Parameters.Add(":refdocid", "")

                cmd.Parameters.Add(":fintransacid", currentpay.finid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                If currentpay.Total = 0 Then
                    strSQL = "update lib_circulation set cirflag = 1 where cirid = :cirid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                Else
                    strSQL = "insert into lib_cirtransac (fintransacid, cirid, cirtransactypeid, cirfintypeid,"
                    strSQL &= " startmoney, paymoney, totalmoney, transacdate, transactime, transacofficer,userid)"
                    strSQL &= " values( lib_cirtransac_seq.nextval, :cirid, :cirtransactypeid, :cirfintypeid,"
                    strSQL &= " :startmoney, :paymoney, :totalmoney, :transacdate, :transactime, :transacofficer,:userid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.Parameters.Add(":cirtransactypeid", 0.ToString())
                    cmd.Parameters.Add(":cirfintypeid", currentpay.Fintype)

                    cmd.Parameters.Add(":startmoney", currentpay.startmoney)
                    cmd.Parameters.Add(":paymoney", currentpay.Total)
                    cmd.Parameters.Add(":totalmoney", currentpay.Total)
                    cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                    cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                    cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":userid", currentpay.userid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                cm.Commit()

            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "11", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "11", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Marks the loaded row as excepted (type 3), with paymoney and realpaymoney both equal to the
    ''' whole fine and totalmoney 0. ExceptFine always passes a Total of 0, so the circulation is
    ''' always flagged in the same transaction.
    ''' </summary>
    Private Function TransacExcept(ByVal currentpay As sFine) As Boolean
        Dim result As Boolean = True

        Dim recordcount As Integer = 0
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()

            cmd.Transaction = cm
            Try
                strSQL = " update lib_cirtransac set "
                strSQL &= " paymoney = :paymoney "

                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                '<Nov 23 2012>, Add component
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,transacnote = :transacnote "

                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,vtcid = :vtcid "
                ' No cpid or refdocid is set here, so the row keeps whatever values it already
                ' had.
                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":paymoney", currentpay.paymoney.ToString())
                cmd.Parameters.Add(":realpaymoney", currentpay.paymoney.ToString)

                cmd.Parameters.Add(":totalmoney", "0")
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                '<Nov 23 2012>, Add component
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":transacnote", currentpay.Note)

                cmd.Parameters.Add(":cirtransactypeid", 3.ToString)
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                cmd.Parameters.Add(":fintransacid", currentpay.finid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                If currentpay.Total = 0 Then
                    strSQL = "update lib_circulation set cirflag = 1 where cirid = :cirid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "12", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "12", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result


    End Function

    ''' <summary>
    ''' Marks the loaded row as an other payment (type 5), holding the before, paid and remaining
    ''' amounts. A zero remainder sets cirflag on the circulation. Otherwise no open row is
    ''' inserted, so the remainder stays only in this row's totalmoney.
    ''' </summary>
    Private Function TransacOtherPay(ByVal currentpay As sFine) As Boolean
        Dim result As Boolean = True
        Dim recordcount As Integer = 0
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)

        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction()
            cmd.Transaction = cm
            Try
                Dim ufintransacid As String = ""
                strSQL = " update lib_cirtransac set "
                strSQL &= " paymoney = :paymoney "
                strSQL &= " ,realpaymoney = :realpaymoney "
                strSQL &= " ,totalmoney = :totalmoney "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                strSQL &= " ,transacofficer = :transacofficer "
                strSQL &= " ,transacnote = :transacnote "
                strSQL &= " ,cirtransactypeid = :cirtransactypeid "
                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                ' The amounts are bound as Double values here, while the payment routine binds
                ' strings.
                cmd.Parameters.Add(":paymoney", currentpay.paymoney)
                cmd.Parameters.Add(":realpaymoney", currentpay.realPay)
                cmd.Parameters.Add(":totalmoney", currentpay.Total)
                cmd.Parameters.Add(":invoiceid", currentpay.InvoiceID)
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":transacnote", currentpay.Note)
                cmd.Parameters.Add(":cirtransactypeid", 5.ToString)

                cmd.Parameters.Add(":fintransacid", currentpay.finid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                If currentpay.Total = 0 Then
                    strSQL = "update lib_circulation set cirflag = 1 where cirid = :cirid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", currentpay.cirid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "13", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "13", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result
    End Function
    ''' <summary>
    ''' <h2>Created 4 february 2013</h2>
    ''' 13 jan 2014 For other pay , the cancel pay record except other pay (amount) can be recall.
    ''' </summary>
    ''' <param name="newPay">ใน lib_cirtransac ตาราง total ค่าสุดท้าย</param>
    Private Function TransacCancelPay(ByVal newPay As sFine, ByVal cancelPay As sFine, Optional ByVal reducePay As sFine = Nothing) As Boolean
        Dim result As Boolean = True

        Dim recordcount As Integer = 0
        Dim arrDateServerNow() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim cf As String = ""
        Dim dbe As New BelsaVik.Database.DbExecute
        If dbe.OpenConn Then
            Dim cmd As OracleCommand = dbe.Conn.CreateCommand()
            ' Serializable isolation makes the whole cancel see a single consistent view of this
            ' circulation's rows.
            Dim cm As OracleTransaction = dbe.Conn.BeginTransaction(IsolationLevel.Serializable)
            cmd.Transaction = cm
            Try
                strSQL = "update lib_cirtransac "
                strSQL &= " set cirtransactypeid = :cirtransactypeid "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " where fintransacid = :fintransacid "
                cmd.Parameters.Clear()
                ' 4 is eTransactype.CancelPay, written first on the row being cancelled.
                cmd.Parameters.Add(":cirtransactypeid", 4.ToString)

                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                cmd.Parameters.Add(":fintransacid", cancelPay.finid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                strSQL = "insert into lib_cirtransac (fintransacid, cirid, cirtransactypeid, cirfintypeid, invoiceid,"
                strSQL &= " startmoney, paymoney, realpaymoney, totalmoney, transacdate, transactime, transacofficer,userid,vtcid)"
                strSQL &= " values(lib_cirtransac_seq.nextval, :cirid, :cirtransactypeid, :cirfintypeid, :invoiceid,"
                strSQL &= " :startmoney, :paymoney, :realpaymoney, :totalmoney, :transacdate, :transactime, :transacofficer,:userid,:vtcid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirid", cancelPay.cirid)
                cmd.Parameters.Add(":cirtransactypeid", 4.ToString)
                cmd.Parameters.Add(":cirfintypeid", cancelPay.Fintype.ToString)
                cmd.Parameters.Add(":invoiceid", cancelPay.InvoiceID)

                cmd.Parameters.Add(":startmoney", cancelPay.startmoney.ToString())
                cmd.Parameters.Add(":paymoney", newPay.paymoney - cancelPay.realPay)
                ' The paid amount is negated, so a sum of realpaymoney over a circulation nets the
                ' reversal against the original payment.
                cmd.Parameters.Add(":realpaymoney", (-cancelPay.realPay).ToString())

                cmd.Parameters.Add(":totalmoney", newPay.paymoney)

                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":userid", cancelPay.userid)
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Every open row of the circulation is retired to type 6 before the replacement is
                ' inserted. CurrentTotal afterwards then counts only the new row.
                strSQL = "update lib_cirtransac set cirtransactypeid = :cirtransactypeid  "
                strSQL &= " ,invoiceid = :invoiceid "
                strSQL &= " ,transacdate = :transacdate "
                strSQL &= " ,transactime = :transactime "
                strSQL &= " ,vtcid = :vtcid "
                strSQL &= " where cirid=:cirid"
                ' Two parameter names are needed because the type column is both assigned and
                ' filtered in this one statement.
                strSQL &= " and cirtransactypeid = :cirtransactypeid1"

                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirtransactypeid", 6.ToString)

                cmd.Parameters.Add(":invoiceid", "-")
                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":vtcid", BelsaVik.PublicVar.VirtualID)
                cmd.Parameters.Add(":cirid", newPay.cirid)
                cmd.Parameters.Add(":cirtransactypeid1", 0.ToString)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The replacement open row carries the restored balance as both paymoney and
                ' totalmoney, with realpaymoney 0 and the note from the instance.
                strSQL = "insert into lib_cirtransac (fintransacid, cirid, cirtransactypeid, cirfintypeid,"
                strSQL &= " startmoney, paymoney, realpaymoney, totalmoney, transacdate, transactime, transacofficer, transacnote,userid)"
                strSQL &= " values(lib_cirtransac_seq.nextval, :cirid, :cirtransactypeid, :cirfintypeid,"
                strSQL &= " :startmoney, :paymoney, :realpaymoney, :totalmoney, :transacdate, :transactime, :transacofficer, :transacnote, :userid)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirid", newPay.cirid)
                cmd.Parameters.Add(":cirtransactypeid", 0.ToString)
                cmd.Parameters.Add(":cirfintypeid", newPay.Fintype.ToString)
                cmd.Parameters.Add(":startmoney", newPay.startmoney.ToString)
                cmd.Parameters.Add(":paymoney", newPay.Total.ToString)
                cmd.Parameters.Add(":realpaymoney", 0.ToString)
                cmd.Parameters.Add(":totalmoney", newPay.Total.ToString)

                cmd.Parameters.Add(":transacdate", arrDateServerNow(0))
                cmd.Parameters.Add(":transactime", arrDateServerNow(1))
                cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":transacnote", newPay.Note)
                cmd.Parameters.Add(":userid", newPay.userid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                cm.Commit()
            Catch ex As Exception
                cm.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "14", "1") & ControlChars.CrLf & ex.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            Finally
                dbe.CloseConn()
            End Try
            ' The deposit is credited back only after a successful commit, when CirMod.PartDeposit
            ' is set and the cancelled payment's type is "2", the same type that sent the payment
            ' through the deposit.
            If result AndAlso CirMod.PartDeposit And cancelPay.cpid = "2" Then
                Dim newD As New CirDeposit(cancelPay.userid)
                result = newD.CancelPayFines(cancelPay.realPay, cf)
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "14", "2") & ControlChars.CrLf & dbe.GetError, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End If

        Return result
    End Function


#End Region

    ''' <summary>
    ''' 25 May 2013 create doc
    ''' </summary>
    Public Delegate Function GenInvoiceFn() As String

    ''' <summary>
    ''' 25 May 2013 create doc
    ''' </summary>
    Public Shared Function GenInvoice(ByVal op As GenInvoiceFn, ByRef invoiceid As String) As Boolean
        ' Calls a generator such as GenReduceID until it returns a non-empty id or five calls have
        ' been made. For example, a first call that fails with "" and a second call that succeeds
        ' leave c at 2 and return True. invoiceid is cleared first, so after five failures the
        ' caller gets False and an empty id.
        invoiceid = ""
        Dim c As Integer = 0
        While invoiceid = "" And c < 5
            invoiceid = op()
            c += 1
        End While
        Return invoiceid <> ""
    End Function

#End Region

End Class
