' Runs the library circulation counter: checking items out to a patron, renewing loans, changing
' due dates, taking returns, and importing offline checkouts and renewals into lib_circulation and
' lib_item. An instance is tied to one item and one patron; the three-argument constructor or
' setproperty must run first, because Checkout and every branch it dispatches to read POCheckout
' and POFine. Checkout runs the common checks, may set OverrideOccupied and checkoccCD, then picks
' a branch by item status. Each branch gets a due date from getDuedate and writes through a trans*
' method that commits its rows in its own Oracle transaction. The insurance deposit is charged or
' refunded after that commit, outside the transaction.
Imports BelsaVik
Imports ODP = Oracle.ManagedDataAccess.Client

Public Class Circulation
    ''' <summary>
    ''' Scratch SQL buffer shared by the instance methods. Each method rebuilds it completely before
    ''' running a command, so nothing left in it from an earlier call is ever used.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Second field of every error code shown in message boxes, formatted as "03.FormID.step.sub".
    ''' Because it is a constant, the shared methods can use it as well.
    ''' </summary>
    Private Const FormID As Integer = 17
    Private ShowMsgBox As Boolean = True
    ''' <summary>
    ''' The item and patron of the current operation. CheckIn replaces both with the ones recorded
    ''' on the loan being returned.
    ''' </summary>
    Private item As CirItem
    Private patron As CirPatron

    ''' <summary>
    ''' Loan rules for the patron type, item location and item class. Checkout, NormalCheckout,
    ''' Renew, getDuedate and every trans* method read it, so it must be loaded before any of them
    ''' runs.
    ''' </summary>
    Private POCheckout As CheckoutPolicy
    Private POFine As FinePolicy
    Private POLoc As LocationPolicy

    ''' <summary>
    ''' Loan length worked out by getDuedate. It counts hours when POCheckout.cirperiodtype is 1 and
    ''' days otherwise, after capping by the policy's maximum days.
    ''' </summary>
    Private CirPeriod As Integer
    ''' <summary>
    ''' Fine worked out by Renew for the loan being closed. It is compared with
    ''' POCheckout.maxrfineblock before the renewal is written.
    ''' </summary>
    Private itemFine As Double
    Private CheckoutDate As String = CirMod.Todate
    Private duedate As String

    ''' <summary>
    ''' Only Checkout sets this, and only to True, when staff accept lending past the patron's
    ''' limit. Later branch methods then skip their own limit prompt and write the loan directly.
    ''' </summary>
    Private OverrideOccupied As Boolean = False

    ''' <summary>
    ''' Set by Checkout from checkbibCD, and only for CD media items. When True, the branch methods
    ''' skip the occupied-limit prompt even if the patron is at the limit.
    ''' </summary>
    Private checkoccCD As Boolean 'ห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม

    ''' <summary>
    ''' Both of these flags must be True before a checkout path charges the insurance deposit after
    ''' commit. The constructors load them from CirMod.PartDeposit and the "CirPartInsure"
    ''' parameter.
    ''' </summary>
    Private paydeposit As Boolean = False 'ค่ามัดจำหนังสือ
    Private payInsure As Boolean = False 'ค่าประกัน

    ' ต้องกำหนด Policy ก่อน
    Default Public Property setItem(ByVal _item As CirItem) As CirItem
        Get
            Return item
        End Get
        Set(ByVal value As CirItem)
            ' Replacing the item here leaves POCheckout and POFine built for the old item. Call
            ' setproperty when the policies must follow the new item. The _item index argument is
            ' not read by either accessor.
            item = value
        End Set
    End Property

    Public Property setPatron(ByVal _patron As CirPatron) As CirPatron
        Get
            Return patron
        End Get
        Set(ByVal value As CirPatron)
            ' Like setItem, this only swaps the patron reference and does not reload the policies.
            patron = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves item, patron and both policies as Nothing, so setproperty must run before Checkout or
    ''' Renew.
    ''' </summary>
    Sub New(Optional _ShowMsgBox As Boolean = True)
        ShowMsgBox = _ShowMsgBox
        paydeposit = CirMod.PartDeposit
        payInsure = Parameters.getParamBool("CirPartInsure")
    End Sub

    ''' <summary>
    ''' Sets only the item. The patron and the policies still have to come from setproperty.
    ''' </summary>
    Sub New(ByVal _item As CirItem, Optional _ShowMsgBox As Boolean = True)
        ShowMsgBox = _ShowMsgBox
        item = New CirItem
        item = _item
        paydeposit = CirMod.PartDeposit
        payInsure = Parameters.getParamBool("CirPartInsure")
    End Sub

    Sub New(ByVal _patron As CirPatron, ByVal _item As CirItem, Optional _ShowMsgBox As Boolean = True)
        ' Builds both policies at once. If the checkout policy reports an error, a message appears
        ' but the object is still built. The result of POFine.getRule is not checked here.
        ShowMsgBox = _ShowMsgBox
        item = New CirItem
        item = _item
        patron = New CirPatron
        patron = _patron

        paydeposit = CirMod.PartDeposit
        payInsure = Parameters.getParamBool("CirPartInsure")

        ' Rules are looked up by patron type, item home location and item class, the same key
        ' setproperty and CheckIn use.
        POCheckout = New CheckoutPolicy(patron.PatrontypeID, item.locationID, item.itemclassID, True)
        If Not POCheckout.NoError Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดตรวจสอบกฎการยืมคืนทรัพยากร"))
        End If

        POFine = New FinePolicy(patron.PatrontypeID, item.locationID, item.itemclassID)
        POFine.getRule()
    End Sub

    Public Function setproperty(ByVal _patron As CirPatron, ByVal _item As CirItem) As Boolean
        ' item and patron are replaced before any rule is checked, so after a False return this
        ' object holds the new pair with policies that may be missing or incomplete.
        item = New CirItem
        item = _item
        patron = New CirPatron
        patron = _patron
        Dim sucess As Boolean = True

        ' Returns False at once when the checkout rules have errors, and in that case POFine is
        ' not rebuilt. When the fine rules fail to load, a message appears and False is returned,
        ' but POCheckout is already rebuilt.
        POCheckout = New CheckoutPolicy(patron.PatrontypeID, item.locationID, item.itemclassID, True)
        If Not POCheckout.NoError Then
            sucess = False
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดตรวจสอบกฎการยืมคืนทรัพยากร"))
            Return False
        End If

        POFine = New FinePolicy(patron.PatrontypeID, item.locationID, item.itemclassID)
        sucess = POFine.getRule()
        If Not sucess Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดตรวจสอบกฎการคิดค่าปรับ"))
        End If

        Return sucess
    End Function

    ''' <summary>
    ''' Read circulation data by cirid
    ''' </summary>
    ''' <param name="cirid"></param>
    ''' <param name="showMsgBox"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function readCirData(ByVal cirid As String, Optional showMsgBox As Boolean = True) As CirMod.sCheckout
        ' Returns Nothing with a message only on a database error. When no row matches, it returns
        ' an empty sCheckout whose CirID is empty. When the query returns Nothing without an error
        ' text, the empty sCheckout is returned too.
        Dim tmp As New CirMod.sCheckout

        Dim dt As New DataTable
        ' The left join brings in only open money rows: no invoice yet and a positive total. A
        ' loan with no such row still comes back, with fintransacid and totalmoney null. If
        ' several open rows exist, only the first row returned is read.
        Dim strQuery As String = " select  t.totalmoney ,t.fintransacid, c.* from "
        strQuery &= " (select *  from lib_circulation ) c"
        strQuery &= " left join "
        strQuery &= " (select * from lib_cirtransac"
        strQuery &= "  where(invoiceid is null)"
        strQuery &= " and totalmoney > 0 ) t "
        strQuery &= " on c.cirid = t.cirid "
        strQuery &= "  where c.cirid = :cirid "

        Dim args(0) As Database.SQLParam
        args(0) = New Database.SQLParam(":cirid", cirid, ODP.OracleDbType.Varchar2, 100)

        Dim db As New Database.DbExecute
        dt = db.GetRows(strQuery, args)
        If dt Is Nothing Then
            If Not db.GetError = "" Then
                If showMsgBox Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}: ", "03", FormID, 0, "1") & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Return Nothing
            End If
        ElseIf dt.Rows.Count > 0 Then
            With dt.Rows(0)

                tmp.CirID = .Item("cirid").ToString
                tmp.userid = .Item("userid").ToString
                tmp.itemid = .Item("itemid").ToString
                tmp.Checkoutdate = .Item("checkoutdate").ToString
                tmp.CheckoutTime = .Item("checkouttime").ToString
                tmp.Duedate = .Item("duedate").ToString
                tmp.DueTime = .Item("duetime").ToString
                tmp.returndate = .Item("returndate").ToString
                tmp.returntime = .Item("returntime").ToString
                tmp.renew = .Item("renew")
                tmp.borOfficerid = .Item("borrofficer").ToString
                tmp.recOfficerid = .Item("recofficer").ToString
                tmp.periodtype = .Item("periodtype").ToString
                '11.1.64 สถานะหายไม่เกี่ยวข้องกับ id ความเสียหายหาย
                tmp.finid = .Item("fintransacid").ToString
                ' A null totalmoney from the left join becomes an empty string, so it maps to a
                ' fine of 0. A row with totalmoney 25 gives Itemfine 25.
                If .Item("totalmoney").ToString = "" Then
                    tmp.Itemfine = 0.0
                Else
                    tmp.Itemfine = .Item("totalmoney").ToString
                End If
            End With

        End If


        Return tmp
    End Function

    ''' <summary>
    ''' Get current checkout by item
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <param name="patronid"></param>
    ''' <param name="ShowMsgBox"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CurrentCheckout(ByVal itemid As String, Optional ByVal patronid As String = "", Optional ByVal ShowMsgBox As Boolean = False) As DataTable
        ' An open loan is one whose returndate is null. Passing patronid narrows the result to
        ' that borrower. On a database error the result is Nothing, and the message is shown only
        ' when ShowMsgBox is True.
        Dim strSQL As String = ""

        strSQL = " select * from lib_circulation "
        strSQL &= " where itemid = :itemid "
        If patronid <> "" Then
            strSQL &= " and userid = :userid "
        End If
        strSQL &= " and returndate is null"

        Dim args() As Database.SQLParam
        Dim dt As DataTable

        ' The bind array is sized to match the placeholders in the SQL: two entries when the
        ' userid filter was added, one otherwise.
        If patronid <> "" Then
            ReDim args(1)
            args(0) = New Database.SQLParam(":itemid", itemid, ODP.OracleDbType.Varchar2, 100)
            args(1) = New Database.SQLParam(":userid", patronid, ODP.OracleDbType.Varchar2, 100)
        Else
            ReDim args(0)
            args(0) = New Database.SQLParam(":itemid", itemid, ODP.OracleDbType.Varchar2, 100)
        End If

        Dim db As New Database.DbExecute
        dt = db.GetRows(strSQL, args)
        If dt Is Nothing Then
            If Not db.GetError = "" Then
                If ShowMsgBox Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 0, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If

        Return dt
    End Function

    Friend Shared Function TransImpAddCirculation(objcheckout As CirMod.sCheckout, ShowMsgbox As Boolean) As String
        ' Imports one offline checkout and returns an empty string on success, or the text to
        ' report. The same user, item, checkout date and checkout time already present counts as a
        ' duplicate, so importing the same record twice writes it only once.
        Dim alert As String = ""

        Dim strSQL As String

        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim cirid As String = ""
        Dim intcount As Integer

        Dim db As New Database.DbExecute
        ' When the connection cannot open, no rows are written and the alert carries db.GetError.
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try

                ' The duplicate check runs inside the same transaction as the insert that may
                ' follow, on the same command object.
                strSQL = "select count(cirid) from lib_circulation "
                strSQL &= " where userid = :userid and itemid = :itemid "
                strSQL &= " and checkoutdate = :checkoutdate and checkouttime = :checkouttime"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", objcheckout.userid)
                cmd.Parameters.Add(":itemid", objcheckout.itemid)
                cmd.Parameters.Add(":checkoutdate", objcheckout.Checkoutdate)
                cmd.Parameters.Add(":checkouttime", objcheckout.CheckoutTime)
                cmd.CommandText = strSQL
                Dim reader As ODP.OracleDataReader = cmd.ExecuteReader
                If reader.Read Then
                    intcount = reader.GetValue(0)
                End If

                ' A duplicate sets the alert and skips every write. The Commit below still runs,
                ' with nothing to commit.
                If intcount > 0 Then
                    alert = "Barcode:" & CirItem.GetItemBarcode(objcheckout.itemid) & ", Patron Code:" & CirPatron.GetpatronCode(objcheckout.userid) & " already imported."
                Else
                    ' Checkout date and time come from the offline record, not from the server
                    ' clock. renew, cirflag and cirnote are literals 0, 0 and empty. The new cirid
                    ' is taken from the sequence and returned through :ucirid.
                    strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype,"
                    strSQL &= " checkoutdate, checkouttime, duedate, duetime, renew, cirflag, cirnote, borrofficer, periodtype, vtcidcheckout)"
                    strSQL &= " values( lib_circulation_seq.nextval, :userid, :itemid, :checkouttype,"
                    strSQL &= " :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype, :vtcidcheckout ) returning cirid into :ucirid"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":userid", objcheckout.userid)
                    cmd.Parameters.Add(":itemid", objcheckout.itemid)
                    cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                    cmd.Parameters.Add(":checkoutdate", objcheckout.Checkoutdate)
                    cmd.Parameters.Add(":checkouttime", objcheckout.CheckoutTime)
                    cmd.Parameters.Add(":duedate", objcheckout.Duedate)
                    cmd.Parameters.Add(":duetime", objcheckout.DueTime)
                    cmd.Parameters.Add(":borrofficer", objcheckout.borOfficerid)
                    cmd.Parameters.Add(":periodtype", objcheckout.periodtype)
                    cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                    cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    ' The returned cirid is kept for the insurance charge made after commit.
                    cirid = cmd.Parameters(":ucirid").Value.ToString
                    ' In the same transaction the item's checkout count goes up by one and its
                    ' status becomes "2", the value every checkout path in this class writes.
                    strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                    strSQL &= " itemstatusid = :itemstatusid "
                    strSQL &= " where itemid = :itemid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":itemstatusid", "2")
                    cmd.Parameters.Add(":itemid", objcheckout.itemid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                Trans.Commit()
            Catch ex As Exception
                ' Any failure rolls back both statements and fills the alert with the item
                ' barcode, patron code and exception text. The message box is shown only when
                ' ShowMsgbox is True.
                alert = "Error Import Offline Item: " & CirItem.GetItemBarcode(objcheckout.itemid) & " Patron ID :" & CirPatron.GetpatronCode(objcheckout.userid) & vbCrLf & "due to " & ex.Message
                Trans.Rollback()
                If ShowMsgbox Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 5, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
            ' The deposit runs only after a clean commit, and only when both deposit and insurance
            ' parts are on. A failed InsurePAY leaves the imported loan in place and only changes
            ' the returned alert.
            If alert = "" Then
                If CirMod.PartDeposit And Parameters.getParamBool("CirPartInsure") Then 'ถ้าใช้บริการฝากเงินประกัน
                    Dim cpatron As New CirPatron(objcheckout.userid, True)
                    ' Patron and item are reloaded by id because this shared method has no
                    ' instance state. The insurance rule is keyed by item location and patron
                    ' type.
                    Dim citem As New CirItem(objcheckout.itemid, True)
                    Dim insure As New InsurePolicy(citem.locationID, cpatron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(citem.itemid)
                        Dim deposit As New CirDeposit(cpatron.rPatronid)
                        ' The charge is tied to the new cirid from the insert above.
                        Dim sucess As Boolean = deposit.InsurePAY(insuremoney, cirid)
                        If Not sucess Then
                            ' The failure text is English when SysCulture is "en" and Thai
                            ' otherwise. The error-code prefix is the same in both.
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                alert = "Error Import Offline Item: " & String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 5, "1") & vbCrLf & "Failed to refill deposit money."
                            Else
                                alert = "Error Import Offline Item: " & String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 5, "1") & vbCrLf & "ตัดเงินประกันไม่สำเร็จ"
                            End If
                        End If
                    End If
                End If
            End If
        Else
            alert = "Error Import Offline Item: " & CirItem.GetItemBarcode(objcheckout.itemid) & " Patron ID :" & CirPatron.GetpatronCode(objcheckout.userid) & vbCrLf & "due to " & db.GetError
        End If

        Return alert
    End Function

    Friend Shared Function TransImpRenew(CurrentCheckout As CirMod.sCheckout, newCheckout As CirMod.sCheckout, ShowMsgBox As Boolean) As String
        ' Imports one offline renewal. It closes CurrentCheckout with its offline return date,
        ' time and fine, inserts the loan described by newCheckout, and bumps the item's checkout
        ' count, all in one transaction. Returns an empty string on success or the alert text.
        Dim alert As String = ""

        Dim strSQL As String
        Dim time() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand
            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction()
            cmd.Transaction = Trans

            Try
                Dim strResult As String = ""
                Dim myReader As ODP.OracleDataReader
                Dim countcir As Integer
                ' The duplicate key is the new loan's user, item and checkout date and time, while
                ' the alert text names the current loan's item and patron.
                strSQL = "select count(cirid) from lib_circulation "
                strSQL &= " where userid = :userid and itemid = :itemid "
                strSQL &= " and checkoutdate = :checkoutdate and checkouttime = :checkouttime"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", newCheckout.userid)
                cmd.Parameters.Add(":itemid", newCheckout.itemid)
                cmd.Parameters.Add(":checkoutdate", newCheckout.Checkoutdate)
                cmd.Parameters.Add(":checkouttime", newCheckout.CheckoutTime)
                cmd.CommandText = strSQL
                myReader = cmd.ExecuteReader
                If myReader.Read Then
                    countcir = myReader.GetValue(0)
                End If

                If countcir > 0 Then
                    alert = "Barcode:" & CirItem.GetItemBarcode(CurrentCheckout.itemid) & ", Patron Code:" & CirPatron.GetpatronCode(CurrentCheckout.userid) & " already imported."
                Else
                    ' The old loan is closed with the return date and time carried on the offline
                    ' record. cirflag becomes '0' and the fine is stored as text.
                    strSQL = "update lib_circulation set "
                    strSQL &= " returntype = :returntype "
                    strSQL &= " , returndate = :returndate "
                    strSQL &= " , returntime = :returntime"
                    strSQL &= " , cirflag = '0'"
                    strSQL &= " , recofficer = :recofficer"
                    strSQL &= " , itemfine = :itemfine"
                    strSQL &= " , vtcidreturn = :vtcidreturn"
                    strSQL &= " where cirid = :cirid"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":returntype", CirMod.CirculationType)
                    cmd.Parameters.Add(":returndate", CurrentCheckout.returndate)
                    cmd.Parameters.Add(":returntime", CurrentCheckout.returntime)
                    cmd.Parameters.Add(":recofficer", CurrentCheckout.recOfficerid)
                    cmd.Parameters.Add(":itemfine", CurrentCheckout.Itemfine.ToString)
                    cmd.Parameters.Add(":vtcidreturn", PublicVar.VirtualID)
                    cmd.Parameters.Add(":cirid", CurrentCheckout.CirID)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' A fine above zero also writes a money row: start, pay and total all equal
                    ' the fine, and realpay is the literal 0. A fine of 15 gives 15, 15, 0, 15.
                    ' Its date and time are the server's, not the offline record's.
                    If CurrentCheckout.Itemfine > 0 Then
                        strSQL = " insert into lib_cirtransac ("
                        strSQL &= " fintransacid,cirtransactypeid,startmoney,paymoney,"
                        strSQL &= " realpaymoney,totalmoney,cirfintypeid,transacdate,"
                        strSQL &= " transactime,transacnote,cirid" & vbTab & ",transacofficer" & vbTab & ",userid) "
                        strSQL &= " values(lib_cirtransac_seq.nextval, 0, :startmoney, :paymoney,"
                        strSQL &= " 0, :totalmoney , 1, :transacdate, :transactime,"
                        strSQL &= " '', :cirid , :transacofficer, :userid) "
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":startmoney", CurrentCheckout.Itemfine)
                        cmd.Parameters.Add(":paymoney", CurrentCheckout.Itemfine)
                        cmd.Parameters.Add(":totalmoney", CurrentCheckout.Itemfine)
                        cmd.Parameters.Add(":transacdate", time(0))
                        cmd.Parameters.Add(":transactime", time(1))
                        cmd.Parameters.Add(":cirid", CurrentCheckout.CirID)
                        cmd.Parameters.Add(":transacofficer", CurrentCheckout.recOfficerid)
                        cmd.Parameters.Add(":userid", CurrentCheckout.userid)

                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                    ' The renew counter continues only for the same borrower. A loan with renew 2
                    ' renewed by the same user gets 3. Handed to a different user, it starts again
                    ' at 0.
                    Dim currentrenew As Integer = 0
                    If CurrentCheckout.userid = newCheckout.userid Then
                        currentrenew = CurrentCheckout.renew + 1
                    End If

                    strSQL = "insert into lib_circulation (cirid, userid , itemid, checkouttype"
                    strSQL &= ", checkoutdate, checkouttime, duedate, duetime,  renew, cirflag, cirnote, borrofficer, periodtype, vtcidcheckout)"
                    strSQL &= "values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                    strSQL &= ",:checkoutdate, :checkouttime, :duedate, :duetime,  :renew, 0, '', :borrofficer, :periodtype, :vtcidcheckout ) returning cirid into :ucirid"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":userid", newCheckout.userid)
                    cmd.Parameters.Add(":itemid", newCheckout.itemid)
                    cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                    cmd.Parameters.Add(":checkoutdate", newCheckout.Checkoutdate)
                    cmd.Parameters.Add(":checkouttime", newCheckout.CheckoutTime)
                    cmd.Parameters.Add(":duedate", newCheckout.Duedate)
                    cmd.Parameters.Add(":duetime", newCheckout.DueTime)
                    cmd.Parameters.Add(":renew", currentrenew)
                    cmd.Parameters.Add(":borrofficer", newCheckout.borOfficerid)
                    cmd.Parameters.Add(":periodtype", newCheckout.periodtype)
                    cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                    cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    cirid = cmd.Parameters(":ucirid").Value.ToString


                    ' Only the count changes here. The item's status stays as it was, since it is
                    ' still on loan.
                    strSQL = "update lib_item set countcheckout = countcheckout + 1 "
                    strSQL &= " where itemid = :itemid "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":itemid", newCheckout.itemid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                alert = "Error Import Offline Item: " & CirItem.GetItemBarcode(newCheckout.itemid) & " Patron ID :" & CirPatron.GetpatronCode(newCheckout.userid) & vbCrLf & "due to " & ex.Message
            Finally
                db.CloseConn()
            End Try
            ' After commit, with both deposit and insurance on, the old loan's insurance is
            ' refunded and the new loan is charged. The alert reflects only the result of
            ' InsurePAY; the refund result is not reported.
            If alert = "" AndAlso CirMod.PartDeposit And Parameters.getParamBool("CirPartInsure") Then
                Dim deposit As New CirDeposit(CurrentCheckout.userid)
                Dim res As Boolean = deposit.InsureRefund(CurrentCheckout.CirID)
                Dim cpatron As New CirPatron(CurrentCheckout.userid, True)
                Dim citem As New CirItem(newCheckout.itemid, True)
                ' Insurance is looked up with the new borrower's loaded patron, keyed by the new
                ' item's location and patron type.
                Dim insure As New InsurePolicy(citem.locationID, cpatron.PatrontypeID)
                If Not insure.isExceptInsure Then
                    Dim insuremoney As Double = insure.getItemInsure(citem.itemid)
                    deposit = New CirDeposit(CurrentCheckout.userid)
                    res = deposit.InsurePAY(insuremoney, cirid)
                    If Not res Then
                        If LocalSettings.Default.SysCulture.ToString = "en" Then
                            alert = "Error Import Offline Item: " & String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 5, "1") & vbCrLf & "Failed to refill deposit money."
                        Else
                            alert = "Error Import Offline Item: " & String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 5, "1") & vbCrLf & "ตัดเงินประกันไม่สำเร็จ"
                        End If
                    End If
                End If
            End If
        Else
            alert = "Error Import Offline Item: " & CirItem.GetItemBarcode(newCheckout.itemid) & " Patron ID :" & CirPatron.GetpatronCode(newCheckout.userid) & vbCrLf & "due to " & db.GetError
        End If

        Return alert
    End Function

    Public Function ChangeDuedate(ByVal patronid As String, ByVal periodtype As String, ByVal cirid As String, ByVal newduedate As Date, Optional note As String = "") As Boolean
        ' Checks the loan and the requested date against the server clock, then writes audit rows
        ' to lib_ciredit and updates the due date and time. A companion item on loan to the same
        ' patron is updated to the same values in the same transaction. Every refusal shows a
        ' message and returns False.
        Dim cirinfo As New CirMod.sCheckout
        cirinfo = readCirData(cirid, True)
        Dim companyinfo As New CirMod.sCheckout

        Dim barcode As String = CirItem.GetItemBarcode(cirinfo.itemid)


        Dim itm As New CirItem(cirinfo.itemid, True)
        ' An empty string means the item has no companion. Otherwise it is the companion's itemid.
        Dim company As String = itm.FindCompanyBack

        If Not company = "" Then 'if companou have a company
            Dim comItem As New CirItem(company, True)
            If Not comItem Is Nothing Then 'get item object
                ' Only the companion's open loan with this same patron counts, and only its first
                ' row is copied. When none is found, companyinfo.CirID stays Nothing and the
                ' companion update below is skipped.
                Dim comct As DataTable = CurrentCheckout(company, patronid)

                If comct.Rows.Count = 0 Then 'Check current circulation
                Else
                    With companyinfo 'ข้อมูลการยืมของ  companyinfo
                        .CirID = comct.Rows(0).Item("Cirid").ToString
                        .Checkoutdate = comct.Rows(0).Item("Checkoutdate").ToString
                        .Duedate = comct.Rows(0).Item("Duedate").ToString
                        .DueTime = comct.Rows(0).Item("duetime").ToString
                        .renew = comct.Rows(0).Item("renew")
                    End With
                End If
            End If
        End If

        If periodtype = "1" Then 'duedate is hour
            ' Hourly loans are compared to the minute using the stored yyyyMMdd date and HHmmss
            ' time. Due 14:00 with the server at 14:05 gives 5, so the loan is already overdue and
            ' the edit is refused.
            Dim dueDateTime As Date = Date.ParseExact(cirinfo.Duedate & " " & cirinfo.DueTime, "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture)
            Dim difftime As Long = DateDiff(DateInterval.Minute, dueDateTime, CirMod.dateserver)
            If difftime > 0 Then 'if item is over duedate
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0}" & vbCrLf & "ไม่อนุญาตให้แก้ไขกำหนดส่ง เพราะเกินกำหนดส่งแล้ว", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' A positive value means the requested time is already past on the server clock. A
            ' requested 13:50 at 14:00 gives 10 and is refused.
            difftime = DateDiff(DateInterval.Minute, newduedate, CirMod.dateserver)
            If difftime > 0 Then 'if new duedate is in the past
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0}" & vbCrLf & "ไม่อนุญาตให้แก้ไขกำหนดส่งเป็นเวลาที่ผ่านมาแล้ว", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' The same minute as the current due time is refused, since the edit would change
            ' nothing.
            Dim difftodatetime As Long = DateDiff(DateInterval.Minute, dueDateTime, newduedate)
            If difftodatetime = 0 Then 'if new duedate equals current duedate
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0} กำหนดส่งใหม่เท่ากับกำหนดส่งเดิม โปรดระบุกำหนดส่งใหม่", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' The new time is capped at today's closing time for the workstation's location,
            ' looked up by CirMod.dayofweek. With closing at 16:00 and a request for 18:00, the
            ' difference is 2 hours, so the due time becomes 16:00.
            Dim locpol As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)
            Dim closehour As Date = Date.ParseExact(CirMod.dateserver.ToString("yyyyMMdd") & " " & locpol.TimeClose, "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture)
            Dim hourdiff As Long = DateDiff(DateInterval.Hour, closehour, newduedate)
            If hourdiff > 0 Then 'ถ้าวันกำหนดส่งใหม่เกินเวลาปิดห้อง
                newduedate = closehour
            End If
        Else
            ' Daily loans compare whole days between the stored due date and the server date. An
            ' item due today gives 0 and may still be changed. One due yesterday gives 1 and is
            ' refused.
            Dim dayDiff As Long = DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Dates.DateTime.to_ShortDate(cirinfo.Duedate)), CirMod.dateserver)
            If dayDiff > 0 Then 'if duedate is over
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0}" & vbCrLf & "ไม่อนุญาตให้แก้ไขกำหนดส่ง เพราะเกินกำหนดส่งแล้ว", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' A requested day before today gives a positive difference and is refused.
            dayDiff = DateDiff(DateInterval.Day, newduedate, CirMod.dateserver)
            If dayDiff > 0 Then 'if new duedate is in the past
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0}" & vbCrLf & "ไม่อนุญาตให้แก้ไขกำหนดส่งเป็นวันที่ผ่านมาแล้ว", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' A requested date equal to the stored due date gives 0 and is refused.
            Dim difftodate As Long = DateDiff(DateInterval.Day, CDate(Dates.DateTime.to_ShortDate(cirinfo.Duedate)), newduedate)
            If difftodate = 0 Then 'if new duedate equals current duedate
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType,
                                                     "ทรัพยากรบาร์โค้ด {0} วันกำหนดใหม่เท่ากับวันกำหนดส่งเดิม โปรดระบุกำหนดส่งใหม่", barcode),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The server's date and time, split on the space into date and time parts, stamp both
        ' audit rows.
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            ' Serializable isolation keeps the audit rows and the due-date updates in one
            ' consistent snapshot, and all of them commit or roll back together.
            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            cmd.Transaction = Trans

            Try
                Dim newtime As String = ""
                ' newtime stays empty for daily loans, so the due time is cleared and the audit
                ' row logs an empty time after.
                If periodtype = "1" Then 'change duetime
                    newtime = newduedate.ToString("HHmmss")
                End If

                'ทำรายการ Change duedate ของตัวเอง

                strSQL = "insert into lib_ciredit (cirid, officerid, editdate, edittime, datebefore, dateafter, timebefore, timeafter)"
                strSQL &= " values(:cirid, :officerid, :editdate, :edittime, :datebefore, :dateafter, :timebefore, :timeafter)"
                ' The audit row records the old due date and time beside the new ones. Unlike the
                ' companion's audit row, it has no note column.
                cmd.Parameters.Add(":cirid", cirinfo.CirID)
                cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                cmd.Parameters.Add(":editdate", strOretime(0))
                cmd.Parameters.Add(":edittime", strOretime(1))
                cmd.Parameters.Add(":datebefore", cirinfo.Duedate)
                cmd.Parameters.Add(":dateafter", newduedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":timebefore", cirinfo.DueTime)
                cmd.Parameters.Add(":timeafter", newtime)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                'Update duedate

                strSQL = "update lib_circulation"
                ' cirflag is set to 5 on every due-date edit. The returndate guard leaves a loan
                ' already returned untouched, although its audit row is still written.
                strSQL &= " set duedate= :duedate, duetime = :duetime,"
                strSQL &= " cirflag = 5 "
                ' The cirnote clause and its bind are added under the same condition, so the
                ' placeholders and parameters always match.
                If note <> "" Then
                    strSQL &= " ,cirnote = :cirnote "
                End If
                strSQL &= " where(cirid = :cirid )"
                strSQL &= " and(returndate is null)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":duedate", newduedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", newtime)
                If note <> "" Then
                    cmd.Parameters.Add(":cirnote", note)
                End If

                cmd.Parameters.Add(":cirid", cirinfo.CirID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The companion loan gets the same new date and time. Its audit row always stores
                ' the note, even an empty one.
                If Not companyinfo.CirID Is Nothing Then

                    strSQL = "INSERT INTO lib_ciredit (cirid, officerid, editdate, edittime, datebefore, dateafter, timebefore, timeafter, note)"
                    strSQL &= " values (:cirid, :officerid, :editdate, :edittime, :datebefore, :dateafter, :timebefore, :timeafter, :note)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", companyinfo.CirID)
                    cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                    cmd.Parameters.Add(":editdate", strOretime(0))
                    cmd.Parameters.Add(":edittime", strOretime(1))
                    cmd.Parameters.Add(":datebefore", companyinfo.Duedate)
                    cmd.Parameters.Add(":dateafter", newduedate.ToString("yyyyMMdd"))
                    cmd.Parameters.Add(":timebefore", companyinfo.DueTime)
                    cmd.Parameters.Add(":timeafter", newtime)
                    cmd.Parameters.Add(":note", note)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "update lib_circulation"
                    strSQL &= " set duedate= :duedate, duetime = :duetime, "
                    strSQL &= " cirflag = 5 "
                    If note <> "" Then
                        strSQL &= " , cirnote = :cirnote "
                    End If
                    strSQL &= " where(cirid = :cirid)"
                    strSQL &= " and(returndate is null)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":duedate", newduedate.ToString("yyyyMMdd"))
                    cmd.Parameters.Add(":duetime", newtime)
                    If note <> "" Then
                        cmd.Parameters.Add(":cirnote", note)
                    End If
                    cmd.Parameters.Add(":cirid", companyinfo.CirID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                End If

                Trans.Commit()
                ' Setting the function name records success; the Return True after the Try block
                ' gives the same value.
                ChangeDuedate = True
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                db.CloseConn()
            End Try


        Else
            ' When the connection cannot open, nothing is written and the edit is reported as
            ' failed.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

#Region "Checkout"
    ''' <summary>
    ''' Main processing of Checkout
    ''' </summary>
    ''' <returns>Sucesslly transaction</returns>
    ''' <remarks>ConfirmForgiveResource()</remarks>
    Public Function Checkout() As Boolean
        ' Entry point of a checkout. It runs the shared checks in a fixed order, may set
        ' OverrideOccupied and checkoccCD for the branch methods, then dispatches on Reservebook
        ' and item status. It returns False as soon as any check refuses.
        CirUtil.TimeServer()

        Dim sucess As Boolean = True    ' Set Operation Status

        ' Check Alert
        If item.CheckOutAlert <> "" Then
            ' Yes keeps the item's checkout alert for next time. Any other answer blanks it and
            ' saves the change through UpdateCHKOUTALERT before the checks continue.
            Dim res As Windows.Forms.DialogResult = MessageBox.Show(item.CheckOutAlert & vbCrLf &
                                                                    MessageLanguage.getMessage(Me.GetType, "คุณต้องการให้แสดงข้อความนี้อีกหรือไม่ ในการยืมครั้งต่อไป"),
                                                                    "", MessageBoxButtons.YesNo)
            If res = Windows.Forms.DialogResult.Yes Then
                ' do nothing
            Else
                item.CheckOutAlert = ""
                item.UpdateCHKOUTALERT()
            End If
        End If

        ' These two refusals show no message of their own here.
        If Not item.AllowBorrow Then Return False   ' ถ้าไม่อนุญาตให้ยืมดูจาก Item Clecn แล้ว

        If POCheckout.NoCir Then Return False

        ' Case - Daily Period
        If POCheckout.maxDayItemclassCheckout = "0" And item.cirPeriodFlag = "0" Then
            ' Reached only when the policy's maximum days is the string "0" and the item has no
            ' period of its own. An item with its own period passes here, but getDuedate still
            ' refuses it while the maximum is "0".
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรประเภท {0} ไม่อนุญาตให้ยืม", item.itemclassName),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' CheckStatus
        If item.itemstatusID = "2" And patron.IsItemInCirRenew(item.itemid) Then    ' สถานะยืม  และสมาชิกยืม
            ' ไม่ต้องตรวจอะไร
        Else
            ' case: ข้อมูลในเครื่อง ไม่ตรงกับ server  อาจไม่จำเป็นต้องตรวจ
            If item.locationID <> Library.LibConfig.LocationID And item.currentLocationID <> Library.LibConfig.LocationID Then
                ' Skipped when the item has status "2" and is already on this patron's renewable
                ' list, since that scan is a renewal. Otherwise the item's home or current
                ' location must be the workstation's location.
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้เป็นทรัพยากรต่างสาขา กรุณาทำการขอยืมข้ามห้องสมุดสาขา"),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If


        ' Case - Renew by Scan Barcode
        If item.itemstatusID = "1" AndAlso patron.IsItemInCirRenew(item.itemid) Then
            ' Status "1" together with a loan in the patron's renewable list means the stored
            ' status and the loan disagree, so the scan is refused rather than treated as a
            ' renewal.
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดตรวจสอบสถานะทรัพยากรก่อนทำการยืมต่อ"),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' A companion item only triggers an information message here. Renew and ChangeDuedate act
        ' on it later.
        Dim strCompnayBack As String = item.FindCompanyBack


        If strCompnayBack <> "" Then
            Dim msgclass As String = CirItem.getitemclassname(strCompnayBack)
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้มี {0} ประกอบ", msgclass),
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Check occupied

        Dim intCurNo As Integer = patron.PatronOccupied(item.itemclassID)

        ' The count is taken for this item's class. Renewing an item the patron already holds
        ' skips the check. With maxoccupied 5 and 5 loans out, 5 >= 5 prompts. Yes sets
        ' OverrideOccupied; No, the default button, refuses.
        If intCurNo >= POCheckout.maxoccupied And Not patron.IsItemInCirRenew(item.itemid) Then
            Dim msg, msg2 As String
            ' The wording is the same in both cases. Only the second fill-in differs: the group
            ' summary when the policy sums groups, otherwise the item class name.
            If Me.POCheckout.GrpSumCir Then
                msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                ' Long group summaries are cut to 150 characters plus "...", so a 200-character
                ' summary shows as 153.
                If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                    msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                Else
                    msg2 = Me.POCheckout.GrpSumCirDetail
                End If
            Else
                msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                msg2 = item.itemclassName
            End If

            Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                    "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If res = Windows.Forms.DialogResult.Yes Then
                OverrideOccupied = True
            Else
                Return False
            End If
        End If

        ' A pre-check before any branch runs. When insurance applies, a deposit balance of 100
        ' against an insurance of 150 refuses the checkout before any row is written.
        If paydeposit And payInsure Then 'ถ้าใช้บริการฝากเงินประกัน
            Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
            If Not insure.isExceptInsure Then
                Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                If patron.CurrentDeposit < insuremoney Then
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เงินประกันไม่เพียงพอ โปรดเติมเงินประกันก่อนทำรายการ"))
                    Return False
                End If
            End If
        End If



        ' Recomputed only for CD media. For other items checkoccCD keeps its earlier value, which
        ' starts as False.
        If item.CdMedia Then checkoccCD = checkbibCD()

        If (item.Reservebook) Then
            ' Reserve books go to their own path whatever their status.
            sucess = Checkout_sumrong()
        Else
            Select Case item.itemstatusID
                Case "10" 'รอเรียก คิด ตายตัว'
                    ' Status "10" needs confirmation, default No. On Yes the in-transit record is
                    ' deleted first, then the in-memory item is set to CirFlag "1" and status "1"
                    ' so NormalCheckout takes its new-loan branch. If NormalCheckout later
                    ' refuses, the deletion still stands.
                    If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สถานะทรัพยากร {0} ต้องการให้ยืมหรือไม่",
                                                                      CirItem.GetItemStatusName(item.itemstatusID)),
                                                   "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Dim reqitem As New RequestItem

                        reqitem.DeleteIntransit(item.itemid)
                        item.CirFlag = "1"
                        item.itemstatusID = "1"
                        sucess = Me.NormalCheckout()

                    Else
                        Return False
                    End If
                Case "5", "26"  '5:จอง, 26:จอง
                    ' Both statuses go to the hold path, which needs an informed hold of this
                    ' patron.
                    sucess = Me.Checkout_Reserve()
                Case "9", "29"
                    sucess = Me.Checkout_OtherLib()
                ' Status 27 is tried against Resource Delivery first when that part is on, and
                ' against Document Delivery when it is off or no delivery request holds the copy.
                Case "27"
                    'Check Resource Delivery Request
                    'Check Document Delivery Request
                    If CirMod.PartRD AndAlso (Not CirMod.PartDD OrElse ResourceDelivery.CurrentRDItemtocheckout(item.itemid, "").Rows.Count > 0) Then
                        ' The rows are split into this patron's requests (dtrow) and other
                        ' patrons' (dtrowz). The patron id is put between quotes inside a
                        ' DataTable.Select filter.
                        Dim dt As DataTable = ResourceDelivery.CurrentRDItemtocheckout(item.itemid, "")
                        Dim dtrow() As DataRow = dt.Select("userid = '" & Me.patron.rPatronid & "'") ' Selected Request RD
                        Dim dtrowz = dt.Select("userid <> '" & Me.patron.rPatronid & "'")
                        ' Only when other patrons have requests and the CirRDCounterPriority
                        ' parameter is on does the counter act on those requests. If any of them
                        ' has rqcurrentprocess "4", the checkout is refused.
                        If dtrowz.Count > 0 AndAlso BelsaVik.Parameters.getParamBool("CirRDCounterPriority") Then
                            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรถูกร้องขอ Resource Delivery โดยสมาชิก {0} ", (CirPatron.getName(dtrowz(0)("userid").ToString))),
                                     "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Dim Reasons = dtrowz.AsEnumerable.Where(Function(r) r.Field(Of String)("rqcurrentprocess") = "4").Select(Function(r) r.Field(Of String)("requestid")).ToList
                            If Reasons.Count > 0 Then 'RD รายการนี้มีสถานะเป็น transit แล้ว
                                MessageBox.Show("ไม่อนุญาตให้ยืม")
                                Return False
                            End If
                            Dim cBib As New CirBib(item.BibID)
                            Dim iCountItem As Integer
                            ' An empty copy count is read as 0. With more than one copy, staff
                            ' choose where the other requests go.
                            iCountItem = If(cBib.CountItem = "", 0, CInt(cBib.CountItem))
                            If iCountItem > 1 Then 'ถ้าชื่อเรื่องนี้มีสำเนามากว่า 2 เล่น ให้เลือกเพื่อยกเลิกสำเนาใด
                                Dim frmCopy As New FrmCirItemCopy(item.BibID, item.itemid)
                                If frmCopy.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    Dim seletedItemID As String = frmCopy.seletedItemID


                                    ' No copy chosen means every other patron's request is
                                    ' rejected. A chosen copy is given to each request through
                                    ' ChangeItem with actid 15, and a request whose change fails
                                    ' is rejected. Cancelling the dialog changes no request, and
                                    ' the checkout continues.
                                    If seletedItemID = "" Then

                                        Dim RDReqIDList = dtrowz.AsEnumerable.Select(Function(r) r.Field(Of String)("requestid")).ToList
                                        For Each reqid In RDReqIDList
                                            Dim rd_Object As New ResourceDelivery(reqid)
                                            rd_Object.RejectRequest()
                                        Next
                                    Else
                                        Dim rd As ResourceDelivery = New ResourceDelivery
                                        For Each rdReq In dtrowz
                                            Dim newitemid As String = frmCopy.seletedItemID
                                            Dim newitemdata As New ReqItemData
                                            newitemdata.itemid = newitemid
                                            newitemdata.actid = 15
                                            newitemdata.rditemid = rdReq("rditemid").ToString

                                            Dim seccess As Boolean = rd.ChangeItem(newitemdata)
                                            If Not seccess Then
                                                ' make reject
                                                Dim reject As ResourceDelivery = New ResourceDelivery(rdReq("requestid").ToString)
                                                reject.RejectRequest()
                                            End If
                                        Next
                                    End If
                                End If
                            Else
                                ' With one copy only, every other patron's request is rejected
                                ' before this patron borrows it.
                                Dim RDReqIDList = dtrowz.AsEnumerable.Select(Function(r) r.Field(Of String)("requestid")).ToList
                                For Each reqid In RDReqIDList
                                    Dim rd_Object As New ResourceDelivery(reqid)
                                    rd_Object.RejectRequest()
                                Next
                            End If

                            ' This patron's own request is checked out through Checkout_RDItem so
                            ' the request row is linked to the loan. With no own request, a normal
                            ' checkout follows.
                            If dtrow.Count > 0 Then                     ' Selected Request RD
                                sucess = Checkout_RDItem()
                            Else
                                sucess = Me.NormalCheckout()
                            End If
                        Else
                            If dtrow.Count > 0 Then                     ' Selected Request RD
                                sucess = Checkout_RDItem()
                            Else
                                sucess = Me.NormalCheckout()
                            End If
                        End If ' Close Row.Count > 0 ?
                    ElseIf CirMod.PartDD Then
                        ' Pending document delivery requests for the item, oldest first. Those of
                        ' other patrons must be cancelled by confirmation, default No, before
                        ' lending. Each is cancelled with a fixed reason text, and No refuses the
                        ' checkout.
                        Dim dt As DataTable = CurrentDDRequestOfItem(item.itemid)
                        Dim dtrow() As DataRow = dt.Select("userid = '" & Me.patron.rPatronid & "'")
                        Dim dtrowz = dt.Select("userid <> '" & Me.patron.rPatronid & "'")
                        If dtrowz.Count > 0 Then
                            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรถูกร้องขอ Document Delivery โดยสมาชิก {0} อนุญาตให้ยืมหรือไม่" & vbCrLf &
                                                                          "การอนุญาตให้ยืมระบบจะยกเลิกการขอยืม Document Delivery และส่งอีเมล์แจ้งผู้ใช้โดยอัตโนมัติ", (CirPatron.getName(dtrowz(0)("userid").ToString))),
                             "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then


                                For Each dr As DataRow In dtrowz
                                    Dim ddreqid As String = dr("ddreqid").ToString
                                    DDRequest.deleteCancelDD(ddreqid, "มีผู้ใช้บริการขอยืมทรัพยากรจากหน้า Counter")
                                Next dr
                                If dtrow.Count > 0 Then
                                    sucess = Checkout_DDRequest()
                                Else
                                    sucess = Me.NormalCheckout()
                                End If
                            Else
                                Return False
                            End If

                        Else
                            ' With no competing requests, this patron's own pending request
                            ' decides between the request-linked checkout and a normal one.
                            If dtrow.Count > 0 Then
                                sucess = Checkout_DDRequest()
                            Else
                                sucess = Me.NormalCheckout()
                            End If
                        End If
                    End If

                Case "2" 'ยืม
                    ' Status "2" and any status not listed go to NormalCheckout, which renews when
                    ' the status is "2".
                    sucess = Me.NormalCheckout()
                Case Else
                    sucess = Me.NormalCheckout()
            End Select
        End If


        Return sucess
    End Function


    Public Function checkbibCD() As Boolean
        ' True when the patron has an open loan of the same bibliographic record in a different
        ' item class, for example a book still out when its CD is scanned. A database error shows
        ' a message and counts as 0.
        Dim resultCount As String
        strSQL = "select count(*) as total  "
        strSQL &= " from lib_item,lib_circulation"
        strSQL &= " where(lib_circulation.userid=  :patronid )"
        strSQL &= " and(lib_circulation.returndate is null)"
        strSQL &= " and(lib_circulation.itemid=lib_item.itemid )"
        strSQL &= " and(lib_item.itemclassid <> :itemclassid )"
        strSQL &= " and(lib_item.bibid= :bibid )"


        Dim args() As Database.SQLParam
        args = New Database.SQLParam() {New Database.SQLParam(":patronid", Me.patron.rPatronid, ODP.OracleDbType.Varchar2, 100),
                                        New Database.SQLParam(":itemclassid", Me.item.itemclassID, ODP.OracleDbType.Varchar2, 100),
                                        New Database.SQLParam(":bibid", Me.item.BibID, ODP.OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        ' Me.strSQL is the same field just built above.
        resultCount = db.GetResult(Me.strSQL, args)
        If resultCount Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            resultCount = "0"
        ElseIf resultCount = "" Then
            resultCount = "0"
        End If

        ' The count arrives as a string. Nothing and empty have already been turned into "0".
        If CInt(resultCount) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Process Normal Checkout  otherLib CirFlag = 1
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function NormalCheckout() As Boolean
        ' Shared path for a normal loan or a renewal. It runs the patron and policy checks, then
        ' renews when the item status is "2", writes a new loan when CirFlag is "1", and refuses
        ' any other state with the status name.
        Dim duedate As Date = Nothing

        ' Check Request
        If Me.checkRequest() Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรมีผู้อื่นขอยืม ไม่อนุญาตให้ยืม"),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Compared as strings with today's date, so a membership that ends today blocks the loan
        ' even though ISExpired may not.
        If Me.patron.Expiredate = CirMod.Todate Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "วันหมดอายุการเป็นสมาชิกตรงกับวันยืม"))
            Return False
        End If

        ' ตรวจวันหมดอายุการเป็นสมาชิก
        If patron.ISExpired Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "หมดอายุการเป็นสมาชิกห้องสมุด ไม่อนุญาตให้ยืม"))
            Return False
        End If

        ' "0", "-" and empty mean no default due date. Other values are compared with today as
        ' strings, so a default of today or earlier refuses the loan.
        If POCheckout.Defaultduedate = CirMod.Todate Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "Default Duedate ตรงกับวันยืม โปรดกำหนดใหม่"))
            Return False
        ElseIf POCheckout.Defaultduedate < CirMod.Todate And POCheckout.Defaultduedate <> "" And POCheckout.Defaultduedate <> "0" And POCheckout.Defaultduedate <> "-" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดกำหนด Default Duedate ใหม่"))
            Return False
        End If

        If POCheckout.NoCir Then   ' ถ้าไม่อนุญาตให้ยืมดูจาก Policy 
            Return False
        End If

        Dim transaction As Boolean
        If item.itemstatusID = "2" Then
            transaction = Me.Renew()
        ElseIf item.CirFlag = "1" Then 'ยืม
            ' getDuedate fills duedate by reference and shows its own message when it refuses.
            Dim sucess As Boolean = getDuedate(duedate)
            If Not sucess Then Return sucess

            ' A loan of the same title, class, collection and unit needs confirmation, default No.
            If checkbib() = True Then
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกยืมทรัพยากรที่มีชื่อเรื่องเดียวกัน" & vbCrLf &
                                   "ต้องการให้ยืมทรัพยากรชื่อเรื่องเดียวกัน ใช่หรือไม่?"),
                                   "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            End If

            ' When the over-limit was accepted in Checkout, the limit is not asked about again.
            If OverrideOccupied Then    ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                transaction = transCheckout(duedate)
            Else
                'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                If patron.PatronOccupied(item.itemclassID) >= POCheckout.maxoccupied And checkoccCD = False Then
                    ' The same item-class limit as in Checkout is checked again, now also waived
                    ' when checkoccCD is True. Yes writes the loan and No refuses.
                    Dim msg, msg2 As String
                    If Me.POCheckout.GrpSumCir Then
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                            msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                        Else
                            msg2 = Me.POCheckout.GrpSumCirDetail
                        End If
                    Else
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        msg2 = item.itemclassName
                    End If
                    Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                            "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If res = Windows.Forms.DialogResult.Yes Then
                        transaction = transCheckout(duedate)
                    Else
                        Return False
                    End If

                Else
                    transaction = transCheckout(duedate)
                End If
            End If
        Else
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0} ไม่อนุญาตให้ยืม", CirItem.GetItemStatusName(item.itemstatusID)),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return transaction
    End Function

    ''' <summary>
    ''' Process Renew
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Renew() As Boolean
        ' Renews the patron's own open loan of this item. It checks timing, holds, the renew count
        ' and fines, then closes the old loan and opens a new one through transRenew. A companion
        ' item on loan to the same patron is renewed to the same due date afterwards.
        Dim transaction As Boolean = True ' Set Transaction Status
        Dim duedate As Date = Nothing
        Dim currentCir As New CirMod.sCheckout
        Dim newCheckout As New CirMod.sCheckout
        Dim renewCurrentDay As Integer = 0
        ' 1. Read current checkout
        Dim curtbl As DataTable = CurrentCheckout(Me.item.itemid)
        ' No open loan for an item whose status says it is on loan means the status is wrong, so
        ' the renewal is refused.
        If curtbl.Rows.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรมีสถานะผิด โปรดเปลี่ยนสถานะให้อยู่ในรูปแบบที่อนุญาตให้ยืมได้"))
            Return False
        Else
            ' A loan held by a different patron is refused, and the message names that borrower by
            ' code and name.
            If curtbl.Rows(0).Item("userid").ToString <> Me.patron.rPatronid Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรถูกยืมอยู่โดยสมาชิก ") & CirPatron.GetpatronCode(curtbl.Rows(0).Item("userid").ToString) & " " & CirPatron.getName(curtbl.Rows(0).Item("userid").ToString))
                Return False
            End If

            With currentCir
                .itemid = Me.item.itemid
                .userid = curtbl.Rows(0).Item("userid").ToString
                .CirID = curtbl.Rows(0).Item("Cirid").ToString
                .Checkoutdate = curtbl.Rows(0).Item("Checkoutdate").ToString
                .Duedate = curtbl.Rows(0).Item("Duedate").ToString
                .DueTime = curtbl.Rows(0).Item("duetime").ToString
                .renew = curtbl.Rows(0).Item("renew")
                .periodtype = curtbl.Rows(0).Item("periodtype").ToString
            End With

        End If

        Dim refDuedate As String = ""
        ' With RENEWDUEDATE on, the new period starts from the old due date and time, not from
        ' now. A due date three days ago gives -3, so the start falls back to now. One two days
        ' ahead keeps that date as the start.
        If Parameters.getParamBool("RENEWDUEDATE") Then
            refDuedate = Dates.DateTime.to_ShortDate(curtbl.Rows(0).Item("Duedate").ToString) & " " & Dates.DateTime.to_LongTime(curtbl.Rows(0).Item("duetime").ToString)
            If DateDiff(DateInterval.Day, CirMod.dateserver, CDate(refDuedate)) < 0 Then
                refDuedate = CirMod.dateserver.ToString
            End If
        End If

        ' Find New Duedate Duedate
        Dim sucess = getDuedate(duedate, refDuedate)
        ' getDuedate returns False after showing its own message, and the renewal stops.
        If Not sucess Then Return sucess

        ' For hourly loans the days-to-due value stays 0, so the renew-window checks below never
        ' block them.
        If currentCir.periodtype = "1" Then
            renewCurrentDay = 0
        Else
            renewCurrentDay = DateDiff(DateInterval.Day, CirMod.dateserver, CDate(Dates.DateTime.to_ShortDate(currentCir.Duedate)))
        End If

        'check daily-period
        'Check renew first day
        If currentCir.periodtype = "0" And currentCir.Checkoutdate = CirMod.Todate Then
            ' A daily loan checked out today cannot be renewed the same day.
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่สามารถยืมต่อทรัพยากร ที่ยืมไปในวันนี้ได้"),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf renewCurrentDay > POCheckout.renewdaybefdue And POCheckout.renewdaybefdue = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรบาร์โค้ด {0} อนุญาตให้ยืมต่อได้ ในวันกำหนดส่ง", item.Barcode),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf renewCurrentDay > POCheckout.renewdaybefdue And POCheckout.renewdaybefdue > 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรบาร์โค้ด {0} อนุญาตให้ยืมต่อได้ ก่อนวันกำหนดส่ง {1} วัน", item.Barcode, POCheckout.renewdaybefdue),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Check Item Hold


        If CheckItemHold() Then
            ' An item-level hold blocks renewal. Yes opens the return form, but both answers
            ' return False here.
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้มีการจองแบบเจาะจงรายการ" & vbCrLf & "ต้องการคืนหรือไม่"),
                               "",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim frmReturn As New FrmCirReturn()
                frmReturn.Show()
                Return False
            Else
                Return False
            End If
        End If


        ' A title-level hold blocks renewal in the same way, whichever button is pressed.
        If CheckBibHold() Then
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้มีการจองแบบไม่เจาะจงรายการ" & vbCrLf & "ต้องการคืนหรือไม่ ?"),
                               "",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim frmReturn As New FrmCirReturn()
                frmReturn.Show()
                Return False
            Else
                Return False
            End If
        End If

        ' สมาชิก 1 คน ยืมได้กี่ครั้ง
        If Not currentCir.renew < POCheckout.maxrenew Then
            ' A loan whose renew count has reached maxrenew, for example 2 of 2, needs
            ' confirmation. Yes goes on through the same transRenew below, which still raises the
            ' count. No offers the return form, and both of its answers return False.
            If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกยืมต่อเกิน {0} ครั้ง ต้องการทำรายการยืมใหม่หรือไม่ ?", POCheckout.maxrenew),
                               "",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' a new checkout
            Else
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ต้องการคืนหรือไม่ ?"),
                               "",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim frmReturn As New FrmCirReturn()
                    frmReturn.Show()
                    Return False
                Else
                    Return False
                End If


            End If
        End If


        'ตรวจค่าปรับเกิน ยเลือกจ่ายค่าปรับ
        Me.itemFine = Fine.CalFine(currentCir, POFine, True)
        ' The fine is stored on the old loan so transRenew writes it to the closed row and, when
        ' positive, to a money row.
        currentCir.Itemfine = Me.itemFine

        ' Staff are asked only when the fine exceeds the block amount. With a block of 50, a fine
        ' of 60 asks and a fine of 40 goes through silently, but the fine is still recorded.
        If Me.itemFine > POCheckout.maxrfineblock Then
            If Me.itemFine > 0 Then
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้เกินกำหนดส่งและมีค่าปรับ {0} บาท อนุญาตให้ยืมหรือไม่", Me.itemFine.ToString("#,###.##")),
                                      "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            End If
        End If


        ' The new loan takes the due date from getDuedate. Daily loans carry an empty due time. A
        ' cirperiodtype other than 0 or 1 leaves the due time and period type unset.
        newCheckout.userid = patron.rPatronid
        newCheckout.itemid = item.itemid
        newCheckout.Duedate = duedate.ToString("yyyyMMdd")
        If Me.POCheckout.cirperiodtype = 1 Then 'Hour
            newCheckout.DueTime = duedate.ToString("HHmmss")
            newCheckout.periodtype = "1"
        ElseIf Me.POCheckout.cirperiodtype = 0 Then 'Day
            newCheckout.DueTime = ""
            newCheckout.periodtype = "0"
        End If

        ' When the companion renewal below runs, its result replaces this value as the method's
        ' return.
        transaction = Me.transRenew(currentCir, newCheckout)

        'ต่อคู่
        Dim company As String = item.FindCompanyBack
        ' A companion item is renewed along with this one when both have open loans with this
        ' patron.
        If Not company = "" Then
            Dim companyitem As New CirItem(company, True)
            If Not companyitem Is Nothing Then
                Dim cirCompanyCheckout As New CirMod.sCheckout
                Dim cirCompanyCheckoutD As New CirMod.sCheckout
                Dim cirCompanycheckoutnew As New CirMod.sCheckout
                ' This looks up the scanned item's own open loan for this patron, which after
                ' transRenew is the newly inserted row. If it is missing, a warning naming the
                ' item is shown.
                Dim comct As DataTable = CurrentCheckout(Me.item.itemid, Me.patron.rPatronid)

                If comct.Rows.Count = 0 Then 'Check current circulation
                    MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้ ให้ยืมคู่กับทรัพยากรบาร์โค้ด {0} " & vbCrLf & " ชื่อ {1}", Me.item.Barcode, Me.item.title),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    With cirCompanyCheckout 'ข้อมูลการยืมของ  cirCompanyCheckout
                        .CirID = comct.Rows(0).Item("Cirid").ToString
                        .Checkoutdate = comct.Rows(0).Item("Checkoutdate").ToString
                        .Duedate = comct.Rows(0).Item("Duedate").ToString
                        .DueTime = comct.Rows(0).Item("duetime").ToString
                        .renew = comct.Rows(0).Item("renew")
                    End With
                End If


                ' The companion's open loan with this patron supplies the row to close and its
                ' renew count.
                Dim currentcircompany As DataTable = CurrentCheckout(company, Me.patron.rPatronid)
                If currentcircompany.Rows.Count = 0 Then 'ไม่พบข้อมูลการยืม
                Else
                    With cirCompanyCheckoutD 'ข้อมูลการยืมของ  cirCompanyCheckoutD
                        .userid = Me.patron.rPatronid
                        .itemid = company
                        .CirID = currentcircompany.Rows(0).Item("Cirid").ToString
                        .Checkoutdate = currentcircompany.Rows(0).Item("Checkoutdate").ToString
                        .Duedate = currentcircompany.Rows(0).Item("Duedate").ToString
                        .DueTime = currentcircompany.Rows(0).Item("duetime").ToString
                        .renew = currentcircompany.Rows(0).Item("renew")
                    End With
                End If

                ' Both loans must be found. The companion's fine is worked out with its own fine
                ' policy, keyed by the companion's location and class, and it gets the same new
                ' due date and period type.
                If Not cirCompanyCheckout.CirID Is Nothing And Not cirCompanyCheckoutD.CirID Is Nothing Then 'IF find companyback ? If Yes then find Company checkout current 

                    Dim c_finepolicy As New FinePolicy(patron.PatrontypeID, companyitem.locationID, companyitem.itemclassID)
                    Dim c_finedata As Double = Fine.CalFine(cirCompanyCheckoutD, c_finepolicy, True)
                    cirCompanyCheckoutD.Itemfine = c_finedata

                    cirCompanycheckoutnew.userid = Me.patron.rPatronid

                    cirCompanycheckoutnew.itemid = companyitem.itemid

                    cirCompanycheckoutnew.Duedate = duedate.ToString("yyyyMMdd")
                    If Me.POCheckout.cirperiodtype = 1 Then 'Hour
                        cirCompanycheckoutnew.DueTime = duedate.ToString("HHmmss")
                        cirCompanycheckoutnew.periodtype = "1"
                    ElseIf Me.POCheckout.cirperiodtype = 0 Then 'Day
                        cirCompanycheckoutnew.DueTime = ""
                        cirCompanycheckoutnew.periodtype = "0"
                    End If

                    transaction = transRenew(cirCompanyCheckoutD, cirCompanycheckoutnew)

                End If
            End If
        End If


        Return transaction
    End Function

    Private Function Checkout_sumrong() As Boolean
        ' Checkout path for reserve books. It is allowed only inside the location's
        ' reserve-checkout window, then follows the same due-date, same-title and limit checks as
        ' a normal loan.
        Dim sucess As Boolean = True    ' Set Operation Status
        ''' Checkout ''' Checkout_sumrong'''
        Dim duedate As Date
        Dim locpol As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)

        If Not IsNothing(locpol) Then
            ' Times are compared as strings and both ends are excluded. With a window of "080000"
            ' to "160000", a checkout at "160000" is refused.
            If locpol.TimeReserveOpenCheckout < CirMod.Totime And locpol.TimeReserveCloseCheckout > CirMod.Totime Then
            Else
                ' The message shows each bound as its first five characters of the long time form,
                ' such as hours and minutes.
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่อยู่ในช่วงเวลาที่อนุญาตยืมทรัพยากรสำรอง " & vbCrLf & " กรุณายืมในช่วงเวลา  {0} น. ถึง {1} น.", Mid(Dates.DateTime.to_LongTime(locpol.TimeReserveOpenCheckout), 1, 5), Mid(Dates.DateTime.to_LongTime(locpol.TimeReserveCloseCheckout), 1, 5)),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)


                Return False
            End If


            'ในการยืมครั้งนี้ สมาชิกต้องการยืมทรัพยากรที่เป็น ชื่อเรื่องเดียวกัน
            If checkbib() = True Then
                ' A loan of the same title, class, collection and unit needs confirmation, default
                ' No.
                If MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สมาชิกยืมทรัพยากรที่มีชื่อเรื่องเดียวกัน" & vbCrLf &
                                   "ต้องการให้ยืมทรัพยากรชื่อเรื่องเดียวกัน ใช่หรือไม่?"),
                                   "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            End If


            ' Only CirFlag "1" may be lent. Other values are refused with the status name.
            If item.CirFlag = "1" Then 'ยืม
                sucess = getDuedate(duedate)
                If Not sucess Then Return sucess
                If IsNothing(duedate) Then
                    Return False
                End If
                If OverrideOccupied Then   ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                    sucess = transCheckout(duedate)
                Else
                    'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                    If patron.PatronOccupied("") >= POCheckout.maxoccupied And checkoccCD = False Then
                        Dim msg, msg2 As String
                        If Me.POCheckout.GrpSumCir Then
                            msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                            If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                                msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                            Else
                                msg2 = Me.POCheckout.GrpSumCirDetail
                            End If
                        Else
                            msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                            msg2 = item.itemclassName
                        End If

                        Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                                "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                        If res = Windows.Forms.DialogResult.Yes Then
                            sucess = transCheckout(duedate)
                        Else
                            Return False
                        End If

                    Else
                        sucess = transCheckout(duedate)
                    End If
                End If
            Else
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0} ไม่อนุญาตให้ยืม", CirItem.GetItemStatusName(item.itemstatusID)),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        Return sucess
    End Function

    ''' <summary>
    ''' Get duedate, duetime by login LE coountry
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Checkout_OtherLib() As Boolean
        ' Lends an item that arrived for this patron's request from another library. The due date
        ' is found first, then the patron's informed request, and transCheckout_OtherLib links the
        ' request to the new loan.
        Dim sucess As Boolean = True    ' Set Operation Status
        Dim request As New CirMod.sRequest
        ''' find request
        ''' select * from ciritemrequest where itemid= :itemid and userid = :userid and inform date is not null 
        ''' then update request flag =2 and cirid = newcirid
        ''' checkout normally

        ''' Checkout ''' Checkout_OtherLib'''
        Dim duedate As Date
        sucess = getDuedate(duedate)
        If Not sucess Then Return False
        ' Only this patron's request with flag '1' and an inform date counts, and only the first
        ' row is used.
        Dim curtbl As DataTable = CurrentRequest(Me.item.itemid)
        If curtbl.Rows.Count = 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลการได้รับทรัพยากรที่ขอยืมของ {0}", Me.item.title),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else

            With curtbl.Rows(0)
                request.RequestID = .Item("RequestID").ToString
                request.itemid = .Item("itemid").ToString
                request.userid = .Item("userid").ToString
                request.requestDate = .Item("requestDate").ToString
                request.requestTime = .Item("requestTime").ToString
                request.InformDate = .Item("InformDate").ToString
                request.RequestFlag = .Item("RequestFlag").ToString
            End With

            ' The occupied-limit handling is the same as in the other branch methods, counted with
            ' an empty class.
            If OverrideOccupied Then   ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                sucess = transCheckout_OtherLib(duedate, request)
            Else
                'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                If patron.PatronOccupied("") >= POCheckout.maxoccupied And checkoccCD = False Then
                    Dim msg, msg2 As String
                    If Me.POCheckout.GrpSumCir Then
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                            msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                        Else
                            msg2 = Me.POCheckout.GrpSumCirDetail
                        End If
                    Else
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        msg2 = item.itemclassName
                    End If
                    Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                            "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If res = Windows.Forms.DialogResult.Yes Then
                        sucess = transCheckout_OtherLib(duedate, request)
                    Else
                        Return False
                    End If

                Else
                    sucess = transCheckout_OtherLib(duedate, request)
                End If
            End If
        End If
        Return sucess
    End Function

    Public Function Checkout_Reserve() As Boolean

        ''' case ที่สถานะจองไม่เจาะจง 
        ''' find hold    select * from ciritemhold where itemid = :itemid and informdate not null and holdstatus = '1' and userid = :userid
        ''' update hold  update ciritemhold set holdstatus = '2' and call holdid 
        ''' checkout normally
        ''' insert ciritemhold history
        Dim sucess As Boolean = True    ' Set Operation Status


        strSQL = "select * from lib_ciritemhold where itemid = :itemid and userid = :userid "
        strSQL &= " and informdate is not null and holdstatus = '1' "
        Dim arg() As Database.SQLParam = New Database.SQLParam() {New Database.SQLParam(":itemid", item.itemid, ODP.OracleDbType.Varchar2, 100),
                                                                  New Database.SQLParam(":userid", patron.rPatronid, ODP.OracleDbType.Varchar2, 100)}
        Dim holdid As String = ""
        Dim db As New Database.DbExecute
        Dim curtbl = db.GetRows(strSQL, arg)

        ' Only the first matching hold row is used. None refuses the checkout with a message
        ' naming the patron.
        If curtbl.Rows.Count > 0 Then
            sucess = True
            holdid = curtbl.Rows(0).Item("Holdid").ToString
        Else
            MessageBox.Show("ไม่พบข้อมูลการจองของ " & patron.Patronname, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ''' Checkout ''' Checkout_Reserve'''
        If item.CirFlag = "1" Then 'ยืม
            Dim duedate As Date
            ' The due date comes from the same policy rules as a normal loan.
            sucess = getDuedate(duedate)
            If Not sucess Then Return sucess

            If IsNothing(duedate) Then
                Return False
            End If
            If OverrideOccupied Then   ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                sucess = transCheckout_Hold(duedate, holdid)
            Else
                'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                If patron.PatronOccupied("") >= POCheckout.maxoccupied And checkoccCD = False Then
                    Dim msg, msg2 As String
                    If Me.POCheckout.GrpSumCir Then
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                            msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                        Else
                            msg2 = Me.POCheckout.GrpSumCirDetail
                        End If
                    Else
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        msg2 = item.itemclassName
                    End If
                    Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                            "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If res = Windows.Forms.DialogResult.Yes Then
                        sucess = transCheckout_Hold(duedate, holdid)
                    Else
                        Return False
                    End If
                Else
                    sucess = transCheckout_Hold(duedate, holdid)
                End If
            End If
        Else
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0} ไม่อนุญาตให้ยืม", CirItem.GetItemStatusName(item.itemstatusID)),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return sucess
    End Function

#Region "Get Date"

    Private Function getDueHour(ByVal periodHour As Integer, ByVal startdate As Date) As Date
        ' Adds the period in hours, then caps the result at closing time on the start date. Start
        ' 14:00 with 3 hours and closing at 16:00 gives 17:00, one hour past, so 16:00 is
        ' returned. With 1 hour, 15:00 is kept.
        Dim hourDueDate As Date = startdate.AddHours(periodHour)
        'cal ชม.  เวลาเปิด-ปิด 
        Dim locpol As LocationPolicy.sLocationOpenHour = LocationPolicy.getLocationPolicy(Library.LibConfig.LocationID, CirMod.dayofweek)
        Dim closehour As Date = Date.ParseExact(startdate.ToString("yyyyMMdd") & " " & locpol.TimeClose, "yyyyMMdd HHmmss", Globalization.CultureInfo.CurrentCulture)
        Dim hourdiff As Long = DateDiff(DateInterval.Hour, closehour, hourDueDate)

        If hourdiff > 0 Then 'ถ้าวันกำหนดส่งใหม่เกินเวลาปิดห้อง
            hourDueDate = closehour
        End If

        Return hourDueDate
    End Function

    ''' <summary>
    '''  
    '''  case:
    '''  renew
    ''' 1. Renew Same Patron ใช้ duedate เดิม
    ''' 2. Renew Other Patron
    ''' Checkout
    ''' Get Dudedate (Basic, Policy of Item/Patron)
    ''' </summary>
    ''' <param name="tempduedate">Duedate of Item Clecn</param>
    ''' <param name="strstartdaterenew"> start date for renew path 1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getDuedate(ByRef tempduedate As Date, Optional ByVal strstartdaterenew As String = "") As Boolean

        ' Set basic duedate
        If item.cirPeriodFlag = "1" Then
            ' An item with its own period (cirPeriodFlag "1") overrides the policy's period.
            CirPeriod = item.ItemCirPeriod
        Else
            CirPeriod = POCheckout.cirperiod
        End If

        ' Check daily-period is 0
        If POCheckout.maxDayItemclassCheckout = "0" Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้ไม่อนุญาตให้ยืมvbCrLfโปรดตรวจสอบจำนวนวันสูงสุดที่ให้ยืมตามประเภททรัพยากร"),
                                   "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Hourly loans are capped at the maximum days times 24: a maximum of 2 days with an item
        ' period of 72 hours gives 48. Daily loans are capped at the maximum days.
        If POCheckout.cirperiodtype = 1 Then
            Dim maxHours As Integer = CInt(POCheckout.maxDayItemclassCheckout) * 24
            If CirPeriod > maxHours Then CirPeriod = maxHours
        Else
            If CirPeriod > CInt(POCheckout.maxDayItemclassCheckout) Then CirPeriod = CInt(POCheckout.maxDayItemclassCheckout) 'ไม่เกิน max day
        End If


        ' Put record to Circulation Mode
        Dim dateval As DateTime  ' for renew
        ' New loans start from the server time. Renewals may pass a start string, which is parsed
        ' with CDate.
        If strstartdaterenew = "" Then
            dateval = CirMod.dateserver
        Else
            dateval = CDate(strstartdaterenew)
        End If

        If POCheckout.cirperiodtype = 1 Then 'hour
            tempduedate = getDueHour(CirPeriod, dateval)
        Else
            tempduedate = dateval.AddDays(CirPeriod)
        End If

        ' Holiday shifting applies only when the due date falls on another day than the start, so
        ' same-day hourly loans skip it. Holidays are those of the item's location.
        If Not tempduedate.Date.Equals(dateval.Date) Then
            Dim hol As New Holiday(Me.item.locationID)
            tempduedate = hol.CirCheckHoliday(tempduedate) 'เลื่อด Duedate เมื่อตรงกับวันหยุด
        End If

        ' Check Default Duedate for case Renew and Checkout
        If POCheckout.Defaultduedate <> "0" And POCheckout.Defaultduedate <> "-" And POCheckout.Defaultduedate <> "" Then  ' Case Checkout ไม่ระบุ Default Duedate 
            ' A default due date equal to today or earlier refuses the loan. A later one pulls the
            ' due date back: a computed due date in 14 days with a default in 7 days gives the
            ' default.
            If POCheckout.Defaultduedate = CirMod.Todate Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "Default Duedate ใน Policy ตรงกับวันยืม โปรดกำหนดใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf POCheckout.Defaultduedate < CirMod.Todate And POCheckout.Defaultduedate <> "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "โปรดกำหนด Default Duedate ใหม่"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                If tempduedate > CDate(Dates.DateTime.to_ShortDate(POCheckout.Defaultduedate)) And CDate(Dates.DateTime.to_ShortDate(POCheckout.Defaultduedate)) > CirMod.dateserver Then
                    tempduedate = CDate(Dates.DateTime.to_ShortDate(POCheckout.Defaultduedate))
                End If
            End If
        End If

        ' A due date past the membership expiry is cut to the expiry date, with a message, and the
        ' loan still goes ahead.
        If Not patron.Expiredate = "" Then
            If tempduedate > CDate(Dates.DateTime.to_ShortDate(Me.patron.Expiredate)) Then ' ถ้า duedate  > วันหมดอายุสมาชิก
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "กำหนดส่งคือวันหมดอายุสมาชิก"))
                tempduedate = CDate(Dates.DateTime.to_ShortDate(Me.patron.Expiredate))
            End If
        End If


        ' A daily result equal to the server time exactly, as when the period is 0 and no holiday
        ' shift applies, means the calculation failed, so the loan is refused.
        If POCheckout.cirperiodtype = 0 And tempduedate = CirMod.dateserver Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "การคำนวณกำหนดส่งผิดพลาด กรุณาทำการยืมใหม่อีกครั้ง"))
            Return False
        End If


        Return True
    End Function

#End Region

    ''' <summary>
    ''' Checkout item CirFlag = 1
    ''' </summary>
    ''' <param name="duedate">Duedate of Item</param>
    ''' <returns></returns>
    Private Function transCheckout(ByVal duedate As Date) As Boolean
        ' Writes a plain new loan. The loan row and the item status go in one transaction. The
        ' insurance deposit is charged after commit, and a failed charge makes this return False
        ' although the loan stays committed.
        Dim transaction As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""
        Dim duetime As String = ""
        Dim periodtype As String = "0"


        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try
                ' Only hourly loans store a due time and period type "1". Daily loans store an
                ' empty time and "0".
                If POCheckout.cirperiodtype = 1 Then 'hour
                    duetime = duedate.ToString("HHmmss")
                    periodtype = "1"
                End If
                ' Checkout date and time come from the server, and the new cirid comes from the
                ' sequence through :ucirid.
                strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime, renew, cirflag, cirnote, borrofficer, periodtype ,vtcidcheckout )"
                strSQL &= " values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ", :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype ,:vtcidcheckout) returning cirid into :ucirid"
                cmd.Parameters.Add(":userid", patron.rPatronid)
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType.ToString)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", duedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", duetime)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                cirid = cmd.Parameters(":ucirid").Value.ToString

                ' Status "2" and the raised checkout count are written in the same transaction as
                ' the loan row.
                strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                strSQL &= " itemstatusid = :itemstatusid "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "2")
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                transaction = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try

            ' The charge is made only after a successful commit, and only when both deposit and
            ' insurance are on and the rule does not exempt this patron type.
            If transaction Then
                If paydeposit And payInsure Then  'ถ้าใช้บริการฝากเงินประกัน
                    Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                        Dim deposit As New CirDeposit(patron.rPatronid)
                        transaction = deposit.InsurePAY(insuremoney, cirid)
                        If Not transaction Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 9, "2") & vbCrLf &
                                            MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"),
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 9, "3") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            transaction = False
        End If

        Return transaction
    End Function

    Private Function transRenew(ByVal CurrentCheckout As CirMod.sCheckout, ByVal newCheckout As CirMod.sCheckout) As Boolean
        ' Closes the old loan and opens the new one in one serializable transaction: return
        ' fields, a money row when the fine is positive, the new loan row with renew raised by
        ' one, and the item's checkout count. The insurance is swapped afterwards.
        Dim sucess As Boolean = True

        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand
            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction(IsolationLevel.Serializable)
            cmd.Transaction = Trans

            Try


                'Close transaction of current item id
                Dim strResult As String = ""
                ' The old loan is closed at server time by the current officer, with cirflag "0"
                ' and the fine worked out by the caller.
                strSQL = "update lib_circulation set "
                strSQL &= " returntype = :returntype "
                strSQL &= " , returndate = :returndate "
                strSQL &= " , returntime = :returntime "
                strSQL &= " , cirflag = :cirflag "
                strSQL &= " , recofficer = :recofficer "
                strSQL &= " , itemfine = :itemfine "
                strSQL &= " , vtcidreturn = :vtcidreturn "
                strSQL &= " where cirid = :cirid"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":returntype", CirMod.CirculationType)
                cmd.Parameters.Add(":returndate", strOretime(0))
                cmd.Parameters.Add(":returntime", strOretime(1))
                cmd.Parameters.Add(":cirflag", "0")
                cmd.Parameters.Add(":recofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":itemfine", CurrentCheckout.Itemfine.ToString)
                cmd.Parameters.Add(":vtcidreturn", PublicVar.VirtualID)
                cmd.Parameters.Add(":cirid", CurrentCheckout.CirID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                'Insert transaction 
                If CurrentCheckout.Itemfine > 0 Then
                    strSQL = " insert into lib_cirtransac ("
                    strSQL &= " fintransacid,cirtransactypeid,startmoney,paymoney,"
                    strSQL &= " realpaymoney,totalmoney,cirfintypeid,transacdate,"
                    strSQL &= " transactime,transacnote,cirid" & vbTab & ",transacofficer" & vbTab & ",userid) "
                    strSQL &= " values(lib_cirtransac_seq.nextval, 0, :startmoney, :paymoney,"
                    strSQL &= " :realpaymoney, :totalmoney, 1, :transacdate, :transactime,"
                    strSQL &= " '', :cirid , :transacofficer, :userid) "
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":startmoney", CurrentCheckout.Itemfine)
                    cmd.Parameters.Add(":paymoney", CurrentCheckout.Itemfine)
                    cmd.Parameters.Add(":realpaymoney", "0")
                    cmd.Parameters.Add(":totalmoney", CurrentCheckout.Itemfine)
                    cmd.Parameters.Add(":transacdate", strOretime(0))
                    cmd.Parameters.Add(":transactime", strOretime(1))
                    cmd.Parameters.Add(":cirid", CurrentCheckout.CirID)
                    cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":userid", patron.rPatronid)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()


                End If


                'Insert newcheckout
                strSQL = "insert into lib_circulation (cirid, userid , itemid, checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime, renew, cirflag, cirnote, borrofficer, periodtype ,vtcidcheckout)"
                strSQL &= "values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ",:checkoutdate, :checkouttime, :duedate, :duetime,  :renew, 0, '', :borrofficer , :periodtype ,:vtcidcheckout) returning cirid into :ucirid"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":userid", newCheckout.userid)
                cmd.Parameters.Add(":itemid", newCheckout.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", newCheckout.Duedate)
                cmd.Parameters.Add(":duetime", newCheckout.DueTime)
                ' The counter always continues from the old loan here. TransImpRenew resets it for
                ' a different borrower.
                cmd.Parameters.Add(":renew", CurrentCheckout.renew + 1)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", newCheckout.periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cirid = cmd.Parameters(":ucirid").Value.ToString
                'Update item status, count checkout
                strSQL = "update lib_item set countcheckout = countcheckout + 1 "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemid", newCheckout.itemid)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Trans.Commit()

                If Not sucess Then
                    MessageBox.Show("Error Import Offline Item: " & String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 10, "1") & vbCrLf & MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"))
                End If
            Catch ex As Exception

                ' A failure undoes every statement above, and no insurance is touched.
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                sucess = False
            Finally
                db.CloseConn()
            End Try

            If sucess Then
                ' This needs only CirMod.PartDeposit, unlike the checkout paths, which need both
                ' paydeposit and payInsure. The old loan's insurance is refunded first. The new
                ' loan is charged only if that refund succeeds and the rule does not exempt the
                ' patron type.
                If CirMod.PartDeposit Then
                    Dim deposit As New CirDeposit(CurrentCheckout.userid)
                    sucess = deposit.InsureRefund(CurrentCheckout.CirID)
                    If sucess Then
                        Dim cpatron As New CirPatron(CurrentCheckout.userid, True)
                        Dim citem As New CirItem(newCheckout.itemid, True)
                        Dim insure As New InsurePolicy(citem.locationID, cpatron.PatrontypeID)
                        If Not insure.isExceptInsure Then
                            Dim insuremoney As Double = insure.getItemInsure(citem.itemid)
                            deposit = New CirDeposit(CurrentCheckout.userid)
                            sucess = deposit.InsurePAY(insuremoney, cirid)
                        End If
                    Else
                        ' When the refund fails, the method returns False and the new loan stays
                        ' committed without a charge.
                        MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทำรายการคืนเงินประกันค่ามัดจำหนังสือไม่สำเร็จ"))
                    End If
                End If
            End If
        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 10, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If

        Return sucess
    End Function

    Private Function transCheckout_OtherLib(ByVal duedate As Date, ByVal request As CirMod.sRequest) As Boolean
        ' Like transCheckout, but in the same transaction it also marks the request as lent, logs
        ' it, and links the in-transit record to the new loan.
        Dim sucess As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""
        Dim duetime As String = ""
        Dim periodtype As String = "0"

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try

                If POCheckout.cirperiodtype = 1 Then 'hour
                    duetime = duedate.ToString("HHmmss")
                    periodtype = "1"
                End If

                strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime,  renew, cirflag, cirnote, borrofficer, periodtype, vtcidcheckout )"
                strSQL &= " values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ", :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype,:vtcidcheckout ) returning cirid into :ucirid"
                cmd.Parameters.Add(":userid", patron.rPatronid)
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", duedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", duetime)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cirid = cmd.Parameters(":ucirid").Value.ToString

                strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                strSQL &= " itemstatusid = :itemstatusid "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "2")
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Only a request that is informed and still at flag 1 moves to 2. If none matches,
                ' nothing changes and no error is raised.
                strSQL = "update lib_ciritemrequest set requestflag = 2 "
                strSQL &= " where requestid = :requestid "
                strSQL &= " and informdate is not null"
                strSQL &= " and requestflag  = 1"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":requestid", request.RequestID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The history row uses action '2' with server time and the current officer.
                strSQL = "insert into lib_ciritemrequesthistory (requestid,officerid,reqactid,reqdate,reqtime)"
                strSQL &= " values(:requestid, :officerid , '2', :reqdate, :reqtime )"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":requestid", request.RequestID)
                cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                cmd.Parameters.Add(":reqdate", strOretime(0))
                cmd.Parameters.Add(":reqtime", strOretime(1))
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                'cir in transit
                strSQL = "update lib_cirintransit set cirid = :cirid "
                strSQL &= " where requestid = :requestid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirid", cirid)
                cmd.Parameters.Add(":requestid", request.RequestID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                sucess = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, "3") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
            If sucess Then
                If paydeposit And payInsure Then  'ถ้าใช้บริการฝากเงินประกัน
                    Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                        Dim deposit As New CirDeposit(patron.rPatronid)
                        sucess = deposit.InsurePAY(insuremoney, cirid)
                        If Not sucess Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 11, "2") & vbCrLf & MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"),
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 11, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If

        Return sucess
    End Function

    Private Function transCheckout_Hold(ByVal duedate As Date, ByVal Holdid As String) As Boolean
        ' Like transCheckout, but in the same transaction it also closes the hold and logs that
        ' step.
        Dim sucess As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""
        Dim duetime As String = ""
        Dim periodtype As String = "0"

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand


            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try
                If POCheckout.cirperiodtype = 1 Then 'hour
                    duetime = duedate.ToString("HHmmss")
                    periodtype = "1"
                End If

                strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime,  renew, cirflag, cirnote, borrofficer, periodtype ,vtcidcheckout)"
                strSQL &= " values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ", :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype ,:vtcidcheckout) returning cirid into :ucirid"
                cmd.Parameters.Add(":userid", patron.rPatronid)
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", duedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", duetime)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cirid = cmd.Parameters(":ucirid").Value.ToString

                strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                strSQL &= " itemstatusid = :itemstatusid "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "2")
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Only a hold still at status 1 moves to 2. A hold already moved is left as it is.
                strSQL = "update lib_ciritemhold set holdstatus = 2 "
                strSQL &= " where holdid = :holdid "
                strSQL &= " and holdstatus  = 1"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":holdid", Holdid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The hold history row uses action '2' with server time and the current officer.
                strSQL = "insert into lib_ciritemholdhistory (holdid, officerid, holdactid, hisdate, histime)"
                strSQL &= " values( :holdid, :officerid, '2', :hisdate, :histime)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":holdid", Holdid)
                cmd.Parameters.Add(":officerid", CirMod.UserOfficer)
                cmd.Parameters.Add(":hisdate", strOretime(0))
                cmd.Parameters.Add(":histime", strOretime(1))
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                sucess = False
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 12, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                db.CloseConn()
            End Try
            If sucess Then
                If paydeposit And payInsure Then 'ถ้าใช้บริการฝากเงินประกัน
                    Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                        Dim deposit As New CirDeposit(patron.rPatronid)
                        sucess = deposit.InsurePAY(insuremoney, cirid)
                        If Not sucess Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 12, "2") & vbCrLf &
                                            MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"),
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 12, "3") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If
        Return sucess
    End Function

    Private Function transCheckin(ByVal current As CirMod.sCheckout, Optional returntype As String = "1") As Boolean
        ' Closes a loan with the return date and time already placed on current, and cirflag "1".
        ' Return type "2" also records the date in lib_cirbackdate. A positive fine adds a money
        ' row, and after commit the insurance is refunded.
        Dim sucess As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand
            Dim Trans As ODP.OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = Trans
            Try
                Dim strResult As String = ""
                strSQL = "update lib_circulation set "
                strSQL &= " returntype = :returntype "
                strSQL &= " , returndate = :returndate "
                strSQL &= " , returntime = :returntime "
                strSQL &= " , cirflag = :cirflag "
                strSQL &= " , recofficer = :recofficer "
                strSQL &= " , itemfine = :itemfine "
                strSQL &= " , vtcidreturn = :vtcidreturn "
                strSQL &= " where cirid = :cirid"
                ' The return time comes from the caller, not from the server clock. Only the money
                ' row below uses server time.
                cmd.Parameters.Add(":returntype", returntype)
                cmd.Parameters.Add(":returndate", current.returndate)
                cmd.Parameters.Add(":returntime", current.returntime)
                cmd.Parameters.Add(":cirflag", "1")
                cmd.Parameters.Add(":recofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":itemfine", current.Itemfine.ToString)
                cmd.Parameters.Add(":vtcidreturn", PublicVar.VirtualID)
                cmd.Parameters.Add(":cirid", current.CirID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                If returntype = "2" Then
                    ' An upsert keyed by cirid. Each value is bound twice under different names
                    ' because the update and the insert branches use separate placeholders.
                    strSQL = " merge into lib_cirbackdate using dual on (cirid = :cirid) "
                    strSQL &= " when matched then update set returndate = :returndate, returntime =:returntime , vtcid=:vtcid"
                    strSQL &= " when not matched then insert (cirid, returndate, returntime, vtcid ) "
                    strSQL &= " values (:inscirid, :insreturndate, :insreturntime, :insvtcid)"

                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":cirid", current.CirID)
                    cmd.Parameters.Add(":returndate", current.returndate)
                    cmd.Parameters.Add(":returntime", current.returntime)
                    cmd.Parameters.Add(":vtcid", PublicVar.VirtualID)
                    cmd.Parameters.Add(":inscirid", current.CirID)
                    cmd.Parameters.Add(":insreturndate", current.returndate)
                    cmd.Parameters.Add(":insreturntime", current.returntime)
                    cmd.Parameters.Add(":insvtcid", PublicVar.VirtualID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                'Insert transaction 
                If current.Itemfine > 0 Then
                    strSQL = " insert into lib_cirtransac ("
                    strSQL &= " fintransacid,cirtransactypeid,startmoney,paymoney,"
                    strSQL &= " realpaymoney,totalmoney,cirfintypeid,transacdate,"
                    strSQL &= " transactime,transacnote,cirid" & vbTab & ",transacofficer" & vbTab & ",userid) "
                    strSQL &= " values(lib_cirtransac_seq.nextval, 0, :startmoney, :paymoney,"
                    strSQL &= " :realpaymoney, :totalmoney, 1, :transacdate,"
                    strSQL &= " :transactime, '', :cirid, :transacofficer, :userid)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":startmoney", current.Itemfine)
                    cmd.Parameters.Add(":paymoney", current.Itemfine)
                    cmd.Parameters.Add(":realpaymoney", "0")
                    cmd.Parameters.Add(":totalmoney", current.Itemfine)
                    cmd.Parameters.Add(":transacdate", strOretime(0))
                    cmd.Parameters.Add(":transactime", strOretime(1))
                    cmd.Parameters.Add(":cirid", current.CirID)
                    cmd.Parameters.Add(":transacofficer", CirMod.UserOfficer)
                    cmd.Parameters.Add(":userid", patron.rPatronid)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If
                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sucess = False
            Finally
                db.CloseConn()
            End Try

            ' The refund needs both paydeposit and payInsure. A failed refund makes this return
            ' False while the return stays committed.
            If sucess Then
                If paydeposit And payInsure Then
                    Dim deposit As New CirDeposit(patron.rPatronid)
                    sucess = deposit.InsureRefund(current.CirID)
                    If Not sucess Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 13, "1") & vbCrLf & MessageLanguage.getMessage(Me.GetType, "คืนเงินประกันไม่สำเร็จ"),
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If


        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 13, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If

        Return sucess
    End Function

    ''' <summary>
    ''' Get Current request
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CurrentRequest(ByVal itemid As String) As DataTable
        'Select Request
        'เอา requestid จับคู่

        strSQL = "select * from lib_ciritemrequest"
        ' Requests of this patron for the item with flag '1' and an inform date, which is what
        ' Checkout_OtherLib needs. On a database error the result is Nothing.
        strSQL &= " where(userid= :userid )"
        strSQL &= " and(itemid= :itemid)"
        strSQL &= " and(requestflag ='1')"
        strSQL &= " and(informdate is not null)"

        Dim args() As Database.SQLParam
        args = New Database.SQLParam() {New Database.SQLParam(":userid", patron.rPatronid, ODP.OracleDbType.Varchar2, 100),
                                        New Database.SQLParam(":itemid", itemid, ODP.OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, args)
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 14, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return dt
    End Function

    Private Function checkRequest() As Boolean
        ' True when either list has a row, whoever made the request.
        Dim result As Boolean = False
        Dim dt As DataTable = RequestItem.GetCurrentItemRequest(item.itemid)
        Dim Informdt As DataTable = RequestItem.GetCurrentInformedItemRequest(item.itemid)
        If dt.Rows.Count > 0 Then
            result = True
        End If
        If Informdt.Rows.Count > 0 Then
            result = True
        End If

        Return result
    End Function

    Private Function CheckBibHold() As Boolean
        ' True when the item's title has any current hold, whoever placed it.
        Dim result As Boolean = False

        Dim dt As DataTable = Hold.getCurrentBibHold(item.BibID)
        If dt.Rows.Count > 0 Then
            result = True
        End If

        Return result
    End Function

    Private Function CheckItemHold() As Boolean
        ' True when the item itself has any current hold.
        Dim result As Boolean = False
        Dim dt As DataTable = Hold.getCurrentItemHold(item.itemid)
        If dt.Rows.Count > 0 Then
            result = True
        End If
        Return result
    End Function

    Private Function checkbib() As Boolean

        Dim intresult As Integer
        Dim rescount As String
        strSQL = "SELECT count(*) as total  "
        strSQL &= " FROM lib_item,lib_circulation"
        strSQL &= " where(lib_circulation.userid= :userid )"
        strSQL &= " and(lib_circulation.returndate is null)"
        strSQL &= " and(lib_circulation.ItemID=lib_Item.ItemID )"
        strSQL &= " and(lib_item.ItemClassID= :itemclassid )"
        strSQL &= " and(lib_item.Bibid= :bibid )"
        strSQL &= " and(lib_item.CollectionID= :collectionid )"
        Dim args() As Database.SQLParam
        If item.unit <> "" And item.itemclassID <> "6" Then
            strSQL &= " and(lib_item.unit= :unit )"
            args = New Database.SQLParam() {New Database.SQLParam(":userid", patron.rPatronid, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":itemclassid", item.itemclassID, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":bibid", item.BibID, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":collectionid", item.collectionID, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":unit", Replace(item.unit, "'", ""), ODP.OracleDbType.Varchar2, 100)}
        Else
            args = New Database.SQLParam() {New Database.SQLParam(":userid", patron.rPatronid, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":itemclassid", item.itemclassID, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":bibid", item.BibID, ODP.OracleDbType.Varchar2, 100),
                                         New Database.SQLParam(":collectionid", item.collectionID, ODP.OracleDbType.Varchar2, 100)}
        End If



        Dim db As New Database.DbExecute
        rescount = db.GetResult(strSQL, args)
        ' A database error is reported and treated as a match, so the callers ask for confirmation
        ' instead of lending silently.
        If Not db.GetError = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 15, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        Else
            ' The count string is converted to Integer implicitly.
            intresult = rescount
            If intresult > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

#End Region

#Region "Find Current checkout"
    Public Function getCurrentCheckoutCirid(ByVal item As CirItem) As String
        ' Returns the cirid of the item's open loan. With none, an item reported lost is marked
        ' found and its lost-record cirid is returned. Otherwise a message is shown, a status "2"
        ' item is set back to "1", and an empty string is returned.
        Dim cirid As String = ""
        Dim curtbl As DataTable = CurrentCheckout(item.itemid)

        If curtbl.Rows.Count = 0 Then   ' Case not Checkout, might be missing report
            Dim cirlostid As String = CirItem.IsInLostitem(item.itemid)
            If cirlostid <> "" Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "เป็นทรัพยากรที่แจ้งหายไว้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                item.foundLostItem(cirlostid)
                cirid = cirlostid
            Else

                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลการยืมทรัพยากรนี้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If item.itemstatusID = "2" Then ' Update Item for Normaly Case
                    CirItem.updateItemstatus("1", item.itemid)
                End If
                cirid = ""
            End If
        Else
            cirid = curtbl.Rows(0).Item("Cirid").ToString
        End If

        Return cirid
    End Function

#End Region

#Region "Check in"
    Public Function CheckIn(ByVal Cirid As String, _
                            Optional ByVal Returntype As String = "1", _
                            Optional ByVal returndate As String = "", _
                            Optional ByVal returntime As String = "") As Boolean
        ' Returns the loan with this cirid. It checks status and return location, works out the
        ' fine, may block the patron, closes the loan through transCheckin, then runs the hold,
        ' block and claim follow-ups.
        CirUtil.TimeServer()
        Dim sucess As Boolean = True


        Dim current As New CirMod.sCheckout
        current = readCirData(Cirid, True)
        'dateserver  และ Totime Return ส่วน Checkout 
        current.returndate = If(returndate <> "", returndate, CirMod.Todate)
        current.returntime = If(returntime <> "", returntime, CirMod.Totime)

        ' The patron and item are reloaded from the loan, replacing whatever this object held.
        Me.patron = New CirPatron(current.userid, True)
        Me.item = New CirItem(current.itemid, True)
        'Find calculate itemfine


        Select Case item.itemstatusID
            ' Statuses "5" and "26" only show who holds the item and always return False, so no
            ' return is recorded. Statuses "7" to "12" are refused with the status name.
            Case "5", "26"
                sucess = ReturnItemHold()
                Return False ' not return to the property
            Case "7", "8", "9", "10", "11", "12"

                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรอยู่ในสถานะ {0}", CirItem.GetItemStatusName(item.itemstatusID)))
                Return False
        End Select

        ' The policies are rebuilt for the loan's patron and item. The checkout policy is used
        ' only for its list of accepted return locations.
        Dim checkinPolicy As New CheckoutPolicy(patron.PatrontypeID, item.locationID, item.itemclassID, True)
        POFine = New FinePolicy(patron.PatrontypeID, item.locationID, item.itemclassID)
        POFine.getRule()

        'Check location return acceable
        If item.locationID <> Library.LibConfig.LocationID Then
            ' An item from another location is refused when the list is empty or lacks its home
            ' location.
            If checkinPolicy.returnLocLst.Count = 0 Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สาขาห้องสมุดนี้ ไม่รับคืนทรัพยากรต่างสาขา"),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            ElseIf Not checkinPolicy.returnLocLst.Contains(item.locationID) Then
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "สาขาห้องสมุดนี้ ไม่รับคืนทรัพยากรของสาขา {0}", CirUtil.GetLocationName(item.locationID)),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' Outstanding fines plus this return's fine decide the block. 0 plus 0 adds no block, and
        ' 10 plus 0 applies block 3.
        Dim totalRFine As Double = CirPatron.GetTotalRfine(patron.rPatronid)
        Dim itemFine As Double = 0.0
        itemFine = Fine.CalFine(current, POFine, True)
        current.Itemfine = itemFine

        If totalRFine + itemFine > 0.0 Then patron.PatronBlock(3)

        'Update Circulation for Close Transaction
        sucess = transCheckin(current, Returntype)
        ' These follow-ups run even when transCheckin returned False. When the patron has no loans
        ' left, blocks 1 and 2 are removed.
        Dim itemHold As New Hold
        itemHold.CheckHoldreturn(item.itemid, False)
        If patron.CheckoutCurrentCount = 0 Then
            patron.DeletePatronBlock(1) ' Delete Max Occupied
            patron.DeletePatronBlock(2) ' Delete Obstacle Block
        End If
        Claim.ClearClaim(1, patron.rPatronid, item.itemid) 'เคลีย Claim แจ้ง obstacle
        Return sucess

    End Function
    ''' <summary>
    ''' check hold
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReturnItemHold() As Boolean
        ' Finds the first informed hold with status '1' by queue order and shows that patron's
        ' name. It returns False only on a database error.
        strSQL = "select userid "
        strSQL &= " from lib_ciritemhold"
        strSQL &= " where(itemid= :itemid )"
        strSQL &= " and(informdate is not null)"
        strSQL &= " and((holdstatus='1') )"
        strSQL &= " order by queueno"
        Dim args() As Database.SQLParam
        args = New Database.SQLParam() {New Database.SQLParam(":itemid", item.itemid, ODP.OracleDbType.Varchar2, 100)}

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, args)
        If Not db.GetError = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 19, "1") &
                            vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Dim patronholdname As String

            If dt.Rows.Count = 0 Then
            Else
                patronholdname = CirPatron.getName(dt.Rows(0).Item("userid").ToString)
                MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ทรัพยากรนี้มีผู้จอง" & vbCrLf & " ผู้จองคือ {0}", patronholdname),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
        Return True
    End Function
#End Region
    Public Function Checkout_DDRequest() As Boolean
        ' Lends an item against this patron's pending document delivery request. The due date is
        ' found first, then the request row, and transCheckout_DDRequest links the request to the
        ' new loan.
        Dim sucess As Boolean = True
        Dim request As New CirMod.sDDRequest

        ''' Checkout ''' Checkout_DDRequest'''
        Dim duedate As Date
        sucess = getDuedate(duedate)
        If Not sucess Then Return False
        ' Only this patron's requests with status 0 count. The first row supplies the request id
        ' and its fields.
        Dim curtbl As DataTable = CurrentUserDDRequest(Me.item.itemid)
        If Not curtbl.Rows.Count > 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลการขอยืมของ {0}", Me.item.title),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else

            With curtbl.Rows(0)
                request.DDID = .Item("ddreqid").ToString
                request.itemid = .Item("itemid").ToString
                request.userid = .Item("userid").ToString
                request.requestDate = .Item("ddreqdate").ToString
                request.requestTime = .Item("ddreqtime").ToString
                request.RequestFlag = .Item("ddreqstatus").ToString
                request.DDLOCID = .Item("ddlocationid").ToString
            End With

            ' The occupied-limit handling is the same as in the other branch methods, counted with
            ' an empty class.
            If OverrideOccupied Then   ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                sucess = transCheckout_DDRequest(duedate, request)
            Else
                'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                If patron.PatronOccupied("") >= POCheckout.maxoccupied And checkoccCD = False Then
                    Dim msg, msg2 As String
                    If Me.POCheckout.GrpSumCir Then
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                            msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                        Else
                            msg2 = Me.POCheckout.GrpSumCirDetail
                        End If
                    Else
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        msg2 = item.itemclassName
                    End If
                    Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                            "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If res = Windows.Forms.DialogResult.Yes Then
                        sucess = transCheckout_DDRequest(duedate, request)
                    Else
                        Return False
                    End If

                Else
                    sucess = transCheckout_DDRequest(duedate, request)
                End If
            End If
        End If
        Return sucess
    End Function
    ''' <summary>
    ''' Get Current document delivery request of the patron
    ''' </summary>
    ''' <param name="itemid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CurrentUserDDRequest(ByVal itemid As String) As DataTable
        'Select Request

        strSQL = "select * from lib_ddrequest"
        ' Pending requests have ddreqstatus 0. On a database error the result is Nothing.
        strSQL &= " where( itemid= :itemid )"
        strSQL &= " and( userid= :userid )"
        strSQL &= " and(ddreqstatus = 0)"

        Dim args() As Database.SQLParam
        args = New Database.SQLParam() {New Database.SQLParam(":itemid", itemid, ODP.OracleDbType.Varchar2, 100),
                                        New Database.SQLParam(":userid", patron.rPatronid, ODP.OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, args)
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 21, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Make new circulaiton
    ''' update counter checkout
    ''' update item status current
    ''' update document delivery request
    ''' </summary>
    ''' <param name="duedate"></param>
    ''' <param name="request"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function transCheckout_DDRequest(ByVal duedate As Date, ByVal request As CirMod.sDDRequest) As Boolean
        ' Like transCheckout, but in the same transaction it also sets the request to status 2
        ' with server process time, the current officer as approver and the new cirid.
        Dim sucess As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""
        Dim duetime As String = ""
        Dim periodtype As String = "0"

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            Dim Trans = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try

                If POCheckout.cirperiodtype = 1 Then 'hour
                    duetime = duedate.ToString("HHmmss")
                    periodtype = "1"
                End If

                strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime, renew, cirflag, cirnote, borrofficer , periodtype, vtcidcheckout)"
                strSQL &= " values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ", :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype,:vtcidcheckout ) returning cirid into :ucirid"
                cmd.Parameters.Add(":userid", patron.rPatronid)
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", duedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", duetime)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cirid = cmd.Parameters(":ucirid").Value.ToString

                strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                strSQL &= " itemstatusid = :itemstatusid "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "2")
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' The update is keyed only by ddreqid, so it applies whatever status the request
                ' has by then.
                strSQL = "update lib_ddrequest set ddreqstatus = 2 "

                strSQL &= " , processdate = :processdate "
                strSQL &= " , processtime = :processtime "
                strSQL &= " , approver = :approver "
                strSQL &= " , cirid = :cirid "

                strSQL &= " where ddreqid = :ddreqid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":processdate", strOretime(0))
                cmd.Parameters.Add(":processtime", strOretime(1))
                cmd.Parameters.Add(":approver", CirMod.UserOfficer)
                cmd.Parameters.Add(":cirid", cirid)
                cmd.Parameters.Add(":ddreqid", request.DDID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 22, "1") &
                                vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sucess = False
            Finally
                db.CloseConn()
            End Try
            ' The deposit step matches the other checkout paths and runs only after commit.
            If sucess Then
                If paydeposit And payInsure Then  'ถ้าใช้บริการฝากเงินประกัน
                    Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                        Dim deposit As New CirDeposit(patron.rPatronid)
                        sucess = deposit.InsurePAY(insuremoney, cirid)
                        If Not sucess Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 22, "1") & vbCrLf &
                                            MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"),
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 22, "2") &
                            vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If

        Return sucess
    End Function

    Public Shared Function Show_Replay() As DataTable
        Dim dt As New DataTable
        ' Lists today's returns closed by the current officer, excluding return type 4, newest
        ' first. The patron name uses English parts first when SysCulture is "en" and Thai parts
        ' first otherwise; the Thai form has no space between prefix and first name.
        Dim strQuery As String = " SELECT c.* , u.userid ,  "
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            strQuery &= " nvl(x.prefixabbnameeng,x.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(lnameeng,m.lnamethai) as Patronname , "
        Else
            strQuery &= " nvl(x.prefixabbnamethai,x.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng) as Patronname, "
        End If
        strQuery &= " i.barcode,i.callno, n.title, ic.itemclassname, cl.collectionname,  "
        strQuery &= " NVL(f.fintransacid,0 ) as fintransacid, NVL(totalmoney,0 ) as totalmoney,  NVL(STARTMONEY,0 ) as STARTMONEY "
        strQuery &= " FROM lib_circulation c"
        strQuery &= " LEFT JOIN lib_item i ON c.itemid =i.itemid"
        strQuery &= " LEFT JOIN lib_bibinfo n ON i.bibid = n.bibid "
        strQuery &= " LEFT JOIN lib_itemclass ic ON i.itemclassid = ic.itemclassid "
        strQuery &= " LEFT JOIN lib_collection cl ON i.collectionid = cl.collectionid "
        strQuery &= " LEFT JOIN lib_ptuser u ON c.userid = u.userid"
        strQuery &= " LEFT JOIN lib_ptmember m ON u.memberid = m.memberid "
        strQuery &= " LEFT JOIN lib_prefix x ON m.prefixid = x.prefixid "
        strQuery &= " LEFT JOIN "
        ' The money columns come from each loan's highest fintransacid only. A loan with no money
        ' row shows 0 for each.
        strQuery &= "     (SELECT  s.cirid, totalmoney , s.fintransacid,s.STARTMONEY FROM lib_cirtransac s,"
        strQuery &= "     (SELECT cirid, MAX(fintransacid)   as fintransacid"
        strQuery &= "     FROM lib_cirtransac GROUP BY cirid) h"
        strQuery &= "     WHERE s.cirid = h.cirid AND s.fintransacid = h.fintransacid) f   "
        strQuery &= "     ON c.cirid   = f.cirid"
        strQuery &= " WHERE(c.returntype <> 4)"
        strQuery &= " AND(c.recofficer    = :officerid )"
        strQuery &= " AND(c.returndate    = :todate ) "
        strQuery &= " order by c.returndate desc, c.returntime desc "

        Dim args(1) As Database.SQLParam
        args(0) = New Database.SQLParam(":officerid", CirMod.UserOfficer, ODP.OracleDbType.Varchar2, 100)
        args(1) = New Database.SQLParam(":todate", CirMod.Todate, ODP.OracleDbType.Varchar2, 100)

        Dim db As New Database.DbExecute
        dt = db.GetRows(strQuery, args)
        If dt Is Nothing Then
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 23, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        Return dt
    End Function

    Public Shared Function GetFinTransacID(ByVal CirID As String) As DataTable

        ' Returns every money row of the loan, newest first, or Nothing when there are none or the
        ' query fails.
        Dim errterm As Integer = 24
        Dim myTable As Data.DataTable

        Dim strQuery As String = "  select nvl(fintransacid,0 ) as fintransacid, "
        strQuery &= " nvl(startmoney,0 ) as startmoney , nvl(totalmoney,0 ) as totalmoney, invoiceid from lib_cirtransac "
        strQuery &= " where cirid = :cirid "
        strQuery &= " order by fintransacid desc"

        Dim args(0) As Database.SQLParam
        args(0) = New Database.SQLParam(":cirid", CirID, ODP.OracleDbType.Varchar2, 100)


        Dim db As New Database.DbExecute
        myTable = db.GetRows(strQuery, args)

        If myTable Is Nothing Then
            If Not db.GetError = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, errterm, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        End If

        If myTable.Rows.Count = 0 Then
            Return Nothing
        ElseIf myTable.Rows.Count > 0 Then
            Return myTable
        Else
            Return Nothing
        End If

    End Function


    Private Function CurrentDDRequestOfItem(ByVal itemid As String) As DataTable
        'Select Request
        strSQL = "select * from lib_ddrequest"
        strSQL &= " where( itemid= :itemid )"
        strSQL &= " and(ddreqstatus = 0)"
        strSQL &= " order by ddreqdate, ddreqtime "

        Dim args() As Database.SQLParam
        args = New Database.SQLParam() {New Database.SQLParam(":itemid", itemid, ODP.OracleDbType.Varchar2, 100)}
        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, args)
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 25, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return dt
    End Function

    Public Function Checkout_RDItem() As Boolean
        ' Lends an item against this patron's resource delivery request. Only rows with
        ' ddreqtypeid 1 count, and the first one is passed to transCheckout_RD.
        Dim sucess As Boolean = True
        Dim request As New ReqItemData
        Dim duedate As Date
        sucess = getDuedate(duedate)
        If Not sucess Then Return False
        Dim curtbl As DataTable = ResourceDelivery.CurrentRDItemtocheckout(Me.item.itemid, Me.patron.rPatronid)
        If Not curtbl.Rows.Count > 0 Then
            MessageBox.Show(MessageLanguage.getMessage(Me.GetType, "ไม่พบข้อมูลการขอยืมของ {0}", Me.item.title),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            ' The length is checked before CopyToDataTable because that call fails on an empty row
            ' set.
            Dim rdrows() As DataRow = curtbl.Select("ddreqtypeid = 1")
            If rdrows.Length = 0 Then Return False
            curtbl = rdrows.CopyToDataTable()
            If curtbl.Rows.Count = 0 Then Return False

            ' The occupied-limit handling is the same as in the other branch methods, counted with
            ' an empty class.
            If OverrideOccupied Then   ' จากการถามในตอนต้น กรณีครบจำนวนการยืม
                sucess = transCheckout_RD(duedate, curtbl.Rows(0))
            Else
                'ในกรณียืม CD แล้วห้องสมุดอนุญาตให้ยืม CD ได้โดยไม่นับเข้าสิทธิ์ในการยืม
                If patron.PatronOccupied("") >= POCheckout.maxoccupied And checkoccCD = False Then
                    Dim msg, msg2 As String
                    If Me.POCheckout.GrpSumCir Then
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        If Me.POCheckout.GrpSumCirDetail.Length > 150 Then
                            msg2 = Me.POCheckout.GrpSumCirDetail.Substring(0, 150) & "..."
                        Else
                            msg2 = Me.POCheckout.GrpSumCirDetail
                        End If
                    Else
                        msg = "สมาชิกยืม {0} ครบจำนวนสูงสุด {1} รายการแล้ว" & vbCrLf & "คุณต้องการให้ยืมเกินสิทธิ หรือไม่ ?"
                        msg2 = item.itemclassName
                    End If
                    Dim res As Windows.Forms.DialogResult = MessageBox.Show(MessageLanguage.getMessage(Me.GetType, msg, msg2, POCheckout.maxoccupied),
                                                                            "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If res = Windows.Forms.DialogResult.Yes Then
                        sucess = transCheckout_RD(duedate, curtbl.Rows(0))
                    Else
                        Return False
                    End If

                Else
                    sucess = transCheckout_RD(duedate, curtbl.Rows(0))
                End If
            End If
        End If
        Return sucess
    End Function
    ''' <summary>
    ''' Make new circulaiton
    ''' update counter checkout
    ''' update item status current
    ''' update resource delivery request item
    ''' </summary>
    ''' <param name="duedate"></param>
    ''' <param name="Requestdata"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function transCheckout_RD(ByVal duedate As Date, ByVal Requestdata As DataRow) As Boolean
        ' Like transCheckout, but in the same transaction it also stores the new cirid on the
        ' request item row named by rditemid.
        Dim sucess As Boolean = True
        Dim strOretime() As String = Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim cirid As String = ""
        Dim duetime As String = ""
        Dim periodtype As String = "0"

        Dim db As New Database.DbExecute
        If db.OpenConn Then
            Dim cmd As ODP.OracleCommand = db.Conn.CreateCommand

            Dim Trans = db.Conn.BeginTransaction
            cmd.Transaction = Trans

            Try

                If POCheckout.cirperiodtype = 1 Then 'hour
                    duetime = duedate.ToString("HHmmss")
                    periodtype = "1"
                End If

                strSQL = "insert into lib_circulation (cirid, userid , itemid , checkouttype"
                strSQL &= ", checkoutdate, checkouttime, duedate, duetime, renew, cirflag, cirnote, borrofficer , periodtype, vtcidcheckout)"
                strSQL &= " values( lib_circulation_seq.nextval, :userid , :itemid , :checkouttype"
                strSQL &= ", :checkoutdate, :checkouttime, :duedate, :duetime, 0, 0, '', :borrofficer, :periodtype,:vtcidcheckout ) returning cirid into :ucirid"
                cmd.Parameters.Add(":userid", patron.rPatronid)
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.Parameters.Add(":checkouttype", CirMod.CirculationType)
                cmd.Parameters.Add(":checkoutdate", strOretime(0))
                cmd.Parameters.Add(":checkouttime", strOretime(1))
                cmd.Parameters.Add(":duedate", duedate.ToString("yyyyMMdd"))
                cmd.Parameters.Add(":duetime", duetime)
                cmd.Parameters.Add(":borrofficer", CirMod.UserOfficer)
                cmd.Parameters.Add(":periodtype", periodtype)
                cmd.Parameters.Add(":vtcidcheckout", PublicVar.VirtualID)
                cmd.Parameters.Add(":ucirid", ODP.OracleDbType.Int64, ParameterDirection.ReturnValue)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cirid = cmd.Parameters(":ucirid").Value.ToString

                strSQL = "update lib_item set countcheckout = countcheckout + 1, "
                strSQL &= " itemstatusid = :itemstatusid "
                strSQL &= " where itemid = :itemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":itemstatusid", "2")
                cmd.Parameters.Add(":itemid", item.itemid)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                ' Only the request item row is updated. The request's own status is left as it is
                ' here.
                strSQL = "update lib_nddreqitem set cirid = :cirid "

                strSQL &= " where rditemid = :rditemid "
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":cirid", cirid)
                cmd.Parameters.Add(":rditemid", Requestdata("rditemid").ToString)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                Trans.Commit()
            Catch ex As Exception
                Trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 22, "1") &
                                vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sucess = False
            Finally
                db.CloseConn()
            End Try
            ' The deposit step matches the other checkout paths and runs only after a successful
            ' commit.
            If sucess Then
                If paydeposit And payInsure Then  'ถ้าใช้บริการฝากเงินประกัน
                    Dim insure As New InsurePolicy(item.locationID, patron.PatrontypeID)
                    If Not insure.isExceptInsure Then
                        Dim insuremoney As Double = insure.getItemInsure(item.itemid)
                        Dim deposit As New CirDeposit(patron.rPatronid)
                        sucess = deposit.InsurePAY(insuremoney, cirid)
                        If Not sucess Then
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3} ", "03", FormID, 22, "1") & vbCrLf &
                                            MessageLanguage.getMessage(Me.GetType, "ตัดเงินประกันไม่สำเร็จ"),
                                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 22, "2") &
                            vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            sucess = False
        End If

        Return sucess
    End Function

End Class
