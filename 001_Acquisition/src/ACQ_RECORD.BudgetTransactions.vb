Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports GlobalForm

Partial Public Class ACQ_RECORD

    Public Function GetLockUnit(ByVal UNITID As String) As String
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Try
            StrSQL = String.Format("SELECT
                        LISTAGG(unitlock,'') WITHIN GROUP (ORDER BY unitlock) as unitlock
                    FROM
                        lib_acqrecunit
                    WHERE
                        unitid in ({0})", IdList(UNITID))
            Result = objDB.GetResult(StrSQL)
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Result
    End Function
    Public Function GetACQRecStatus(ByVal ACQRECID As String) As String
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Try
            StrSQL = String.Format("SELECT
                        LISTAGG(ACQRECSTATUSID,'') WITHIN GROUP (ORDER BY ACQRECSTATUSID) as ACQRECSTATUSID
                    FROM
                        lib_acqrecord
                    WHERE
                        ACQRECID in ({0})", IdList(ACQRECID))
            Result = objDB.GetResult(StrSQL)
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Result
    End Function
    Public Function GetTransecLast(ByVal UNITID As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            rt.acqtransacid,
                            rt.availableamount,
                            rt.actualbalance
                        FROM
                            lib_acqrecunit     ru
                            INNER JOIN lib_acqrecbudget   rb ON ru.budgetid = rb.budgetid
                            LEFT JOIN  (select UNITID,max(ACQTRANSACID) ACQTRANSACID from lib_acqrectransac group by UNITID) rtm ON rtm.unitid = ru.unitid
                            LEFT JOIN lib_acqrectransac   rt ON (rtm.ACQTRANSACID) = rt.ACQTRANSACID
                        WHERE
                            ru.unitid = {0}", UNITID)
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function CStoDec(ByVal value As String) As Decimal
        CStoDec = 0.0
        If Not value.Length = 0 Then
            If InStr(value, "-") > 0 Then
                Dim PositiveValue As String = Mid(value, 2, value.Length - 1)
                CStoDec = CDec(PositiveValue) * -1

            Else
                CStoDec = CDec(value)
            End If
        Else
            CStoDec = 0.0
        End If
    End Function
    Public Function ProcessTransection(ByVal CreDate As String, ByVal CreTime As String, ByVal UNITID As String, ByVal ACTID As Integer, ByVal ACQITEMID As String, ByVal REFUNIT As String, ByVal FORECASTCOST As String, ByRef AVAILABLEAMOUNT As String, ByVal ACTUALCOST As String, ByRef ACTUALBALANCE As String, ByVal NOTE As String, ByVal REFTRANSACID As String, ByVal ACQTRANSACID As String) As String
        Dim MoneyHash As Hashtable = calculatorMoney(CStoDec(FORECASTCOST), CStoDec(AVAILABLEAMOUNT), CStoDec(ACTUALCOST), CStoDec(ACTUALBALANCE))
        Debug.Write($"{MoneyHash("AVAILABLEAMOUNT")}| {MoneyHash("ACTUALBALANCE")}")
        AVAILABLEAMOUNT = MoneyHash("AVAILABLEAMOUNT").ToString()
        ACTUALBALANCE = MoneyHash("ACTUALBALANCE").ToString()
        Dim OFFICERID As String = BelsaVik.Member.Users.UserID
        Select Case ACTID
            Case Is = 1 'borrow
                ACQITEMID = ""
                REFUNIT = ""
                REFTRANSACID = ""
                ACQTRANSACID = ""
            Case Is = 2 'Fine
                ACQITEMID = ""
                REFUNIT = ""
                REFTRANSACID = ""
                ACQTRANSACID = ""
            Case Is = 3 'Transfer
            Case Is = 4 'Receive
            Case Is = 5 'Cancel
            Case Is = 6 'Purchase In Process
            Case Is = 7 'Add New Queue
            Case Is = 8 'Add New Book
            Case Is = 9 'Buying
            Case Is = 10 'Update Amount
            Case Is = 11 'Close Budget
            Case Is = 12 'Close Budget
            Case Is = 13 'Delete ACQRecord
        End Select
        Try
            StrSQL = "INSERT INTO LIB_ACQRECTRANSAC (
                                    transacdate,
                                    transactime,
                                    unitid,
                                    actid,"
            If ACQITEMID.Length <> 0 Then
                StrSQL &= "    acqitemid,"
            End If
            If REFUNIT.Length <> 0 Then
                StrSQL &= "    refunit,"
            End If

            StrSQL &= "        officerid,
                                    forecastcost,
                                    availableamount,
                                    actualcost,
                                    actualbalance"
            If NOTE.Length <> 0 Then
                StrSQL &= "    ,note"
            End If
            If REFTRANSACID.Length <> 0 Then
                StrSQL &= "    ,reftransacid"
            End If
            StrSQL &= String.Format("     ) VALUES (
                                    '{0}',
                                    '{1}',
                                    {2},
                                    {3},", CreDate, CreTime, UNITID, ACTID)
            If ACQITEMID.Length <> 0 Then
                StrSQL &= String.Format("    {0},", ACQITEMID)
            End If
            If REFUNIT.Length <> 0 Then
                StrSQL &= String.Format("    {0},", REFUNIT)
            End If
            StrSQL &= String.Format("        {0},
                                    '{1}',
                                    '{2}',
                                    '{3}',
                                    '{4}'", OFFICERID, FORECASTCOST.Replace(",", ""), MoneyHash("AVAILABLEAMOUNT").ToString().Replace(",", ""), ACTUALCOST.Replace(",", ""), MoneyHash("ACTUALBALANCE").ToString().Replace(",", ""))

            If NOTE.Length <> 0 Then
                StrSQL &= String.Format("        ,'{0}'", NOTE.Replace("'", "''"))
            End If
            If REFTRANSACID.Length <> 0 Then
                StrSQL &= String.Format("     ,'{0}'", REFTRANSACID)
            End If
            StrSQL &= "        )"


            Return StrSQL
        Catch ex As Exception

        End Try
    End Function
    Public Function ProcessTransferReceive(ByVal UNITID As String, ByVal FORECASTCOST As String, ByVal AVAILABLEAMOUNT As String, ByVal ACTUALCOST As String, ByVal ACTUALBALANCE As String, ByVal NOTEtranfer As String, ByVal REFUNIT As String, ByVal FORECASTCOSTRece As String, ByVal AVAILABLEAMOUNTRece As String, ByVal ACTUALCOSTRece As String, ByVal ACTUALBALANCERece As String, ByVal NOTEReceive As String) As Boolean
        Dim MoneyHash As Hashtable = calculatorMoney(CStoDec(FORECASTCOST), CStoDec(AVAILABLEAMOUNT), CStoDec(ACTUALCOST), CStoDec(ACTUALBALANCE))
        Dim MoneyHashRece As Hashtable = calculatorMoney(CStoDec(FORECASTCOSTRece), CStoDec(AVAILABLEAMOUNTRece), CStoDec(ACTUALCOSTRece), CStoDec(ACTUALBALANCERece))
        Dim blnVerify As Boolean
        Dim OFFICERID As String = BelsaVik.Member.Users.UserID

        Dim datestr As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).ToString
        Dim strtime As String = objClass.GetServerTime

        Dim objDb As New BelsaVik.Database.DbExecute()
        Dim con As New Oracle.ManagedDataAccess.Client.OracleConnection

        Dim strSql As String = ""

        Dim TransecLast As DataTable = GetUnitReceiveAmount(UNITID)
        Dim TransecLastRow As DataRow = If(TransecLast.Rows.Count > 0, TransecLast.Rows(0), Nothing)

        If TransecLastRow IsNot Nothing AndAlso TransecLastRow("AVAILABLEAMOUNT").ToString() = MoneyHash("AVAILABLEAMOUNT").ToString().Replace(",", "") AndAlso TransecLastRow("ACTUALBALANCE").ToString() = MoneyHash("ACTUALBALANCE").ToString().Replace(",", "") Then
            Exit Function
        End If
        TransecLastRow = Nothing

        If objDb.OpenConn(con) Then
            Dim cmd As OracleCommand = con.CreateCommand()
            Dim transaction As OracleTransaction

            transaction = con.BeginTransaction()
            cmd.Transaction = transaction

            Try
                strSql = "INSERT INTO LIB_ACQRECTRANSAC (
                                    transacdate,
                                    transactime,
                                    unitid,
                                    actid,
                                    refunit,
                                    officerid,
                                    forecastcost,
                                    availableamount,
                                    actualcost,
                                    actualbalance"
                If Not NOTEtranfer.Length = 0 Then
                    strSql += "    ,note"
                End If
                strSql += String.Format("     ) VALUES (
                                    '{0}',
                                    '{1}',
                                    {2},
                                    {3},", datestr, strtime, UNITID, 3)
                If REFUNIT.Length <> 0 Then
                    strSql += String.Format("    {0},", REFUNIT)
                End If
                strSql += String.Format("        {0},
                                    '{1}',
                                    '{2}',
                                    '{3}',
                                    '{4}'", OFFICERID, FORECASTCOST.Replace(",", ""), MoneyHash("AVAILABLEAMOUNT").ToString().Replace(",", ""), ACTUALCOST.Replace(",", ""), MoneyHash("ACTUALBALANCE").ToString().Replace(",", ""))

                If NOTEtranfer.Length <> 0 Then
                    strSql += "        ,:pnote"
                    cmd.Parameters.Add("pnote", NOTEtranfer)
                End If
                strSql += "        )"

                cmd.CommandText = strSql

                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                strSql = "INSERT INTO LIB_ACQRECTRANSAC (
                                    transacdate,
                                    transactime,
                                    unitid,
                                    actid,
                                    refunit,
                                    officerid,
                                    forecastcost,
                                    availableamount,
                                    actualcost,
                                    actualbalance"
                If Not NOTEReceive.Length = 0 Then
                    strSql += "    ,note"
                End If
                strSql += String.Format("     ) VALUES (
                                    '{0}',
                                    '{1}',
                                    {2},
                                    {3},", datestr, strtime, REFUNIT, 4)
                If UNITID.Length <> 0 Then
                    strSql += String.Format("    {0},", UNITID)
                End If
                strSql += String.Format("        {0},
                                    '{1}',
                                    '{2}',
                                    '{3}',
                                    '{4}'", OFFICERID, FORECASTCOSTRece.Replace(",", ""), MoneyHashRece("AVAILABLEAMOUNT").ToString().Replace(",", ""), ACTUALCOSTRece.Replace(",", ""), MoneyHashRece("ACTUALBALANCE").ToString().Replace(",", ""))

                If NOTEReceive.Length <> 0 Then
                    strSql += "        ,:pnote"
                    cmd.Parameters.Add("pnote", NOTEReceive)
                End If
                strSql += "        )"

                cmd.CommandText = strSql
                cmd.ExecuteNonQuery()

                transaction.Commit()
                blnVerify = True

            Catch ex As Exception
                transaction.Rollback()
                blnVerify = False
                _GETError = objDb.GetError
            Finally
                objDb.CloseConn(Nothing)
            End Try
        End If

        Return blnVerify
    End Function
    Public Function calculatorMoney(ByVal FORECASTCOST As Decimal, ByVal AVAILABLEAMOUNT As Decimal, ByVal ACTUALCOST As Decimal, ByVal ACTUALBALANCE As Decimal) As Hashtable
        Dim hash As Hashtable = New Hashtable()
        AVAILABLEAMOUNT += FORECASTCOST
        ACTUALBALANCE += ACTUALCOST
        hash.Add("AVAILABLEAMOUNT", AVAILABLEAMOUNT)
        hash.Add("ACTUALBALANCE", ACTUALBALANCE)
        Return hash
    End Function
    Public Function GetUnitReceive(ByVal UNITID As String, ByVal BUDGETID As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            ru.unitid,
                            ru.unitcode,
                            ru.unitname,
                            ru.parentunit,
                            ru.unitstatus,
                            ru.budgetid,
                            ru.unitlock
                        FROM
                            lib_acqrecunit ru
                        WHERE
                            ru.unitid <> {0}
                            AND ru.budgetid = {1}", UNITID, BUDGETID)
            Data = objDB.GetRows(StrSQL)

            Dim Row As DataRow = Data.NewRow

            Row("unitid") = "-1"
            Row("unitname") = "<-All Budget Unit->"
            Data.Rows.InsertAt(Row, 0)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function GetUnitReceiveAmount(ByVal UNITID As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            acqtransacid,
                            availableamount,
                            actualbalance
                        FROM
                            lib_acqrectransac
                        WHERE
                            unitid = {0}
                            AND acqtransacid = (select max(ACQTRANSACID) from lib_acqrectransac where unitid = {1} )", UNITID, UNITID)
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function GetUnitPurchase(ByVal ACQRECIDs As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            COUNT(rc.acqrecid),
                            rc.unitid,
                            ru.unitcode,
                            ru.unitname,
                            bd.BUDGETNAME
                        FROM
                            lib_acqrecord    rc
                            INNER JOIN lib_acqrecunit   ru ON rc.unitid = ru.unitid
                            INNER JOIN lib_acqrecbudget bd ON ru.budgetid = bd.budgetid
                        WHERE
                            rc.acqrecid IN (
                                {0}
                            )

                        GROUP BY
                            rc.unitid, ru.UNITCODE,ru.UNITNAME,bd.BUDGETNAME
                            order by bd.BUDGETNAME ASC", IdList(ACQRECIDs))
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function GetRecordPurchase(ByVal ACQRECIDs As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            rt.acqrectypeid,
                            nvl(rt.rectypenamethai, rt.rectypenameeng) AS typename,
                            rec.acqrecid,
                            rec.acqreccode,
                            rec.title,
                            rec.author,
                            rec.isbnissn,
                            lnc.langcode,
                            nvl(lnc.langnameeng, lnc.langnamethai) AS language,
                            rec.publisherid,
                            (
                                CASE
                                    WHEN pub.publisherflag = 1 THEN
                                        nvl(pub.vdnameth, pub.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS publisher,
                            rec.year,
                            rec.edition,
                            rec.unit,
                            rec.copy,
                            rec.expiredate,
                            rec.locationid,
                            nvl(lc.locationnamethai, lc.locationnameeng) AS locationname,
                            rec.reason,
                            rec.vdid,
                            (
                                CASE
                                    WHEN vd.vendorflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS vendor,
                            rec.coverprice,
                            rec.netprice,
                            rec.quantity,
                            rec.budgetid,
                            bud.budgetname AS budgetname,
                            rec.unitid,
                            nvl(unitname, unitcode) AS unitname,
                            rec.note,
                            rec.createofficer,
                            ( nvl(pfo.prefixabbnamethai, pfo.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS username,
                            rec.userid,
                            (
                                CASE
                                    WHEN nvl(us.fnamethai, us.fnameeng) IS NOT NULL THEN
                                        ( nvl(pfu.prefixabbnamethai, pfu.prefixabbnameeng)
                                          || nvl(us.fnamethai, us.fnameeng)
                                          || ' '
                                          || nvl(us.lnamethai, us.lnameeng) )
                                    ELSE
                                        ''
                                END
                            ) AS suggestname,
                            rec.ordernumber,
                            rec.orderevdpath,
                            rec.invoicenumber,
                            rec.invoiceevdpath,
                            rec.acqrecsourceid,
                            rs.acqrecsource,
                            rec.processid,
                            pc.processname
                        FROM
                            lib_acqrecord       rec
                            LEFT JOIN lib_acqrecbudget    bud ON rec.budgetid = bud.budgetid
                            LEFT JOIN lib_acqrecunit      unit ON rec.unitid = unit.unitid
                            LEFT JOIN lib_acqrecprio      prio ON rec.prioid = prio.prioid
                            LEFT JOIN lib_acqrecstatus    st ON rec.acqrecstatusid = st.acqrecstatusid
                            LEFT JOIN lib_acqvendor       vd ON rec.vdid = vd.vdid
                            LEFT JOIN lib_acqvendor       pub ON rec.publisherid = pub.vdid
                            LEFT JOIN lib_language        lnc ON rec.langcode = lnc.langcode
                            LEFT JOIN lib_ptofficer       ofc ON rec.createofficer = ofc.officerid
                            LEFT JOIN lib_acqrectype      rt ON rec.acqrectypeid = rt.acqrectypeid
                            LEFT JOIN lib_acqrecprocess   pc ON rec.processid = pc.processid
                            LEFT JOIN lib_location        lc ON rec.locationid = lc.locationid
                            LEFT JOIN lib_acqrecsource    rs ON rec.acqrecsourceid = rs.acqrecsourceid
                            LEFT JOIN lib_ptmember        pm ON ofc.memberid = pm.memberid
                            LEFT JOIN lib_prefix          pfo ON pm.prefixid = pfo.prefixid
                            LEFT JOIN lib_ptuser          pt ON rec.userid = pt.userid
                            LEFT JOIN lib_ptmember        us ON us.memberid = pt.memberid
                            LEFT JOIN lib_prefix          pfu ON us.prefixid = pfu.prefixid
                        WHERE
                            rec.acqrecstatusid = 1
                            AND rec.acqrecid IN (
                                {0}
                            )
                            order by acqreccode ASC ", IdList(ACQRECIDs))
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function CloseacqRecord(ByVal oraCmd As OracleCommand, ByVal ACQRECID As String, ByVal acqrecstatusid As Integer, ByVal CLOSEOFFICER As String, ByVal CLOSEDATE As String, ByVal CLOSETIME As String) As String
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        StrSQL = "UPDATE LIB_ACQRECORD
                        SET
                            acqrecstatusid = :acqrecstatusid,
                            CLOSEOFFICER = :closeofficer,
                            CLOSEDATE = :closedate,
                            CLOSETIME = :closetime
                        WHERE 
                            ACQRECID = :acqrecid"
        oraCmd.Parameters.Add("acqrecstatusid", acqrecstatusid)
        oraCmd.Parameters.Add("closeofficer", CLOSEOFFICER)
        oraCmd.Parameters.Add("closedate", CLOSEDATE)
        oraCmd.Parameters.Add("closetime", CLOSETIME)
        oraCmd.Parameters.Add("acqrecid", ACQRECID)

        Return StrSQL
    End Function
    Public Function GetUnitOfficerAccess(ByVal officerid As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            ru.unitid,
                            ru.unitcode,
                            ru.unitname,
                            ru.parentunit,
                            ru.unitstatus,
                            ru.budgetid,
                            ru.unitlock,
                            rb.budgetcode,
                            rb.budgetname,
                            rb.closedate,
                            rb.closetime,
                            (rb.closedate||rb.closetime) as expiredate,
                            rb.status,
                            rt.availableamount,
                            rt.actualbalance
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid                                
                           LEFT JOIN  (select UNITID,max(ACQTRANSACID) ACQTRANSACID from lib_acqrectransac group by UNITID) rtm ON rtm.unitid = ru.unitid
                           LEFT JOIN lib_acqrectransac   rt ON (rtm.ACQTRANSACID) = rt.ACQTRANSACID                       
                        where 
                            ru.unitid in (select UNITID from lib_acqrecunitrole where officerid = {0})
                            and rb.status = 1 and ru.unitstatus = 1                            
                        order by
                            rb.budgetname,ru.unitname ASC", officerid)
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function GetUnitCalcuate(ByVal unitid As String) As DataTable
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            ru.unitid,
                            ru.unitcode,
                            ru.unitname,
                            rb.budgetcode,
                            rb.budgetname,                            
                            rt.availableamount,
                            rt.actualbalance
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                            LEFT JOIN  (select UNITID,max(ACQTRANSACID) ACQTRANSACID from lib_acqrectransac group by UNITID) rtm ON rtm.unitid = ru.unitid
                            LEFT JOIN lib_acqrectransac   rt ON (rtm.ACQTRANSACID) = rt.ACQTRANSACID
                        where 
                            ru.unitid in ({0})                           
                        order by
                            rb.budgetname,ru.unitname ASC", unitid)
            Data = objDB.GetRows(StrSQL)
            Result = "Success"
        Catch ex As Exception
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function calculatorNPQ(ByVal PRICE As String, ByVal QUANTITY As String) As Decimal
        Return CStoDec(PRICE) * CStoDec(QUANTITY)
    End Function
    Public Function GetTypeinfo(ByVal acqrectypeid As String) As DataTable
        Dim StrSQL As String = ""

        Dim objDB As New BelsaVik.Database.DbExecute()

        Dim Data As New DataTable
        Try
            StrSQL = String.Format("SELECT
                            *
                        FROM
                            lib_acqrectype
                        WHERE
                            acqrectypeid = {0}", acqrectypeid)
            Data = objDB.GetRows(StrSQL)

        Catch ex As Exception

        Finally
            _GETError = objDB.GetError
        End Try

        Return Data
    End Function
    Public Function GetEditFormat(ByVal editid As String) As String
        Dim Result As String = ""

        Dim StrSQL As String = ""


        Dim objDB As New BelsaVik.Database.DbExecute()

        StrSQL = String.Format("SELECT
                        editformat
                    FROM
                        lib_acqrecedithistory
                    WHERE
                        editid = {0}", editid)

        Return StrSQL
    End Function
    Private Function IdList(ByVal ids As String) As String
        Dim parts() As String = ids.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            Dim n As Long
            If Not Long.TryParse(parts(i).Trim(), n) Then Throw New ArgumentException("ids")
            parts(i) = n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", parts)
    End Function
End Class
