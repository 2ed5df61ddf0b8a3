' Data access for acquisition records: deleting record types, reading edit history and per-edit
' transactions, loading one record's full detail, small lookups for languages, processes, MARC
' tags and sources, filtering duplicates in memory, and maintaining budget units. Most public
' methods hand their SQL to the private QueryRows, QueryResult or ExecuteSql helpers. Those
' helpers open the DbExecute connection, bind values to :p0, :p1 and so on through BindCommand,
' and close the connection in a Finally block. Exceptions pass up to the public method, which
' catches them, stores a message in the shared _GETError field and returns whatever default it
' started with. DelectTypePolicy and InsertUnit instead run their own Oracle transaction on a
' command they build themselves.
Imports BelsaVik
Imports BelsaVik.Database

Partial Public Class ACQ_RECORD

    ''' <summary>
    ''' Deletes a record type and its lib_acqrecmarc rows only when no acquisition record still uses
    ''' the type. Returns True after a commit. Returns False when the type is in use, when the
    ''' connection fails to open, or when either delete fails and is rolled back.
    ''' </summary>
    Public Function DelectTypePolicy(ACQRECTYPEID As String) As Boolean
        Dim SQL As String = ""
        Dim _chk As Boolean = False
        Dim exc As New DbExecute


        Dim dtCheck As New DataTable
        ' The usage check runs through QueryRows, which opens and closes its own connection before
        ' the transaction below opens a new one. An exception raised by this check is not caught
        ' here and reaches the caller.
        SQL = "Select * from lib_acqrecord where ACQRECTYPEID = :p0"
        dtCheck = QueryRows(exc, SQL, ACQRECTYPEID)
        ' Any matching row blocks the delete entirely, and _chk stays False without any message.
        If dtCheck.Rows.Count = 0 Then
            If exc.OpenConn(Nothing) = True Then
                Dim oc As Oracle.ManagedDataAccess.Client.OracleCommand = exc.Conn.CreateCommand()
                ' Both deletes share this transaction, so either the MARC rows and the type row
                ' all go, or neither does.
                Dim otr As Oracle.ManagedDataAccess.Client.OracleTransaction = exc.Conn.BeginTransaction()
                oc.Transaction = otr

                Try
                    ' This command does not set BindByName, so its single parameter binds by
                    ' position. That works because each statement here has exactly one
                    ' placeholder.
                    SQL = "delete from lib_acqrecmarc where ACQRECTYPEID = :acqrectypeid"
                    oc.CommandText = SQL
                    oc.Parameters.Clear()
                    oc.Parameters.Add("acqrectypeid", ACQRECTYPEID)
                    oc.ExecuteNonQuery()
                    ' The type row is removed last, after its MARC definition rows are already
                    ' gone within the same transaction.
                    SQL = "DELETE FROM LIB_ACQRECTYPE WHERE ACQRECTYPEID = :acqrectypeid"
                    oc.CommandText = SQL
                    oc.Parameters.Clear()
                    oc.Parameters.Add("acqrectypeid", ACQRECTYPEID)
                    oc.ExecuteNonQuery()
                    otr.Commit()
                    _chk = True
                Catch ex As Exception
                    otr.Rollback()
                    ' The warning's first line is a dotted code of "06", formId, 102 and 1,
                    ' followed by the database error text on the next line.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _chk = False
                Finally
                    exc.CloseConn(Nothing)
                End Try
            End If
        End If
        Return _chk
    End Function

#Region "Form Acqrecedit"
    ''' <summary>
    ''' Lists each officer who has at least one edit-history entry with editflag 1, for a selection
    ''' list. It puts a placeholder row first. If the query fails, the table comes back empty and
    ''' has no placeholder.
    ''' </summary>
    Public Function GetOfficerHistoty() As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable
        Try
            ' Grouping on both the id and the composed name gives one row per officer. The name is
            ' the prefix abbreviation joined directly to the first name, then a space and the last
            ' name. Each part prefers the Thai value and falls back to English through nvl. A
            ' missing prefix adds nothing, because Oracle treats a null in || as empty.
            SQL = "SELECT
                            hr.officerid,
                            ( nvl(pf.prefixabbnamethai, pf.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS name
                        FROM
                            lib_acqrecedithistory   hr
                            INNER JOIN lib_ptofficer           po ON hr.officerid = po.officerid
                            INNER JOIN lib_ptmember            pm ON po.memberid = pm.memberid
                            LEFT JOIN lib_prefix              pf ON pm.prefixid = pf.prefixid
                        WHERE
                            hr.editflag = 1
                        GROUP BY
                            hr.officerid,
                            ( nvl(pf.prefixabbnamethai, pf.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) )"

            DTData = exc.GetRows(SQL)
            ' DataTable column lookup falls back to a case-insensitive match, so "officerid" and
            ' "Name" reach the OFFICERID and NAME columns that Oracle returns.
            Dim DRData As DataRow = DTData.NewRow
            DRData("officerid") = "-1"
            DRData("Name") = "<- Select Officer ->"
            ' The placeholder with id "-1" is inserted at index 0 so it sits above every real
            ' officer.
            DTData.Rows.InsertAt(DRData, 0)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Returns edit-history headers with editflag 1 whose editdate falls between the two bounds,
    ''' inclusive at both ends. Each row carries the editing officer's composed name.
    ''' </summary>
    Public Function GetHistotyFormSearch(ByVal DateFrom As String, DateTo As String) As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable
        Try
            ' DateFrom binds to :p0 and DateTo to :p1 through BindCommand's positional naming. The
            ' strings are passed unchanged, so their format has to suit the editdate column.
            SQL = "SELECT
                            hr.editid,
                            hr.officerid,
                            hr.editdate,
                            hr.edittime,
                            hr.editformat,
                            ( nvl(pf.prefixabbnamethai, pf.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS name
                        FROM
                            lib_acqrecedithistory   hr
                            INNER JOIN lib_ptofficer           po ON hr.officerid = po.officerid
                            INNER JOIN lib_ptmember            pm ON po.memberid = pm.memberid
                            LEFT JOIN lib_prefix              pf ON pm.prefixid = pf.prefixid
                        WHERE
                            hr.editflag = 1
                            AND hr.editdate between :p0 AND :p1"

            ' The leading space keeps ORDER BY separate from the :p1 placeholder at the end of the
            ' base query. Sorting by editid descending puts the most recent edit first.
            SQL += " ORDER BY
                            hr.editid DESC"

            DTData = QueryRows(exc, SQL, DateFrom, DateTo)
            strResult = "Success"
        Catch ex As Exception
            ' Unlike its neighbours, this method stores the exception's own message rather than
            ' exc.GetError.
            _GETError = ex.Message
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Returns the per-record transaction rows of one edit, each with its before and after data
    ''' (predata and postdata) and a display name taken from the record's title and author.
    ''' </summary>
    Public Function GetTransecFormClick(ByVal editid As String) As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable

        Try
            ' When author is present the name reads "title / author". Otherwise the CASE yields a
            ' null author, which Oracle's || treats as empty, so the name is just the title.
            ' Oracle allows ordering by the select alias name.
            SQL = "SELECT
                            tr.edittransacid,
                            ( rc.title ||
                                    (CASE
                                    WHEN rc.author IS NOT NULL THEN
                                        ' / ' || rc.author 
                                     ELSE
                                        rc.author
                                    END)
                              ) AS name,
                            tr.predata,
                            tr.postdata,
                            tr.acqrecid,
                            tr.editid
                        FROM
                            lib_acqrecedittransac   tr
                            INNER JOIN lib_acqrecord           rc ON tr.acqrecid = rc.acqrecid
                        WHERE
                            tr.editid = :p0
                        ORDER BY
                            name"

            DTData = QueryRows(exc, SQL, editid)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Loads one acquisition record with every lookup it refers to resolved to a display value, for
    ''' the record edit form.
    ''' </summary>
    Public Function GetDataFromFlag(ByVal ACQRECID As String) As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable

        Try
            ' Every lookup is a LEFT JOIN, so a missing or null reference leaves that column null
            ' instead of dropping the record. Publisher and vendor names show only when their flag
            ' is 1; otherwise '' is returned, which Oracle stores as null. SuggestName is filled
            ' only when the suggesting user has a first name in either language. completeflag 1
            ' becomes 'Complete' and any other value 'InComplete'.
            SQL = "SELECT
                            rt.acqrectypeid,
                            nvl(rt.rectypenamethai, rt.rectypenameeng) AS typename,
                            rec.completeflag,
                            (
                                CASE
                                    WHEN rec.completeflag = 1 THEN
                                        'Complete'
                                    ELSE
                                        'InComplete'
                                END
                            ) AS complete,
                            prio.prioid,
                            prio.priority,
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
                            rec.locationid,
                            nvl(lc.locationnamethai, lc.locationnameeng) AS locationname,
                            rec.vdid,
                            (
                                CASE
                                    WHEN vd.vendorflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS vendor,
                            rec.budgetid,
                            bud.budgetname AS budgetname,
                            rec.unitid,
                            nvl(UNITNAME,UNITCODE) AS unitname,
                            rec.createofficer,
                            ( nvl(pfo.prefixabbnamethai, pfo.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS USERNAME,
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
                        ) AS SuggestName,
                            rec.acqrecsourceid,
                            rs.acqrecsource,
                            rec.processid,
                            pc.processname,
                            st.acqrecstatusid,
                            st.acqrecstatus
                        FROM
                            lib_acqrecord       rec
                            LEFT JOIN lib_acqrecbudget       bud ON rec.budgetid = bud.budgetid
                            LEFT JOIN LIB_ACQRECUNIT         unit ON rec.unitid = unit.unitid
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
                            LEFT JOIN lib_ptmember       pm On ofc.MEMBERID = pm.MEMBERID
                                LEFT JOIN lib_prefix      pfo ON pm.prefixid = pfo.prefixid

                            LEFT JOIN lib_ptuser        pt On rec.userid = pt.userid
                            LEFT JOIN lib_ptmember      us On us.memberid = pt.memberid
                                LEFT JOIN lib_prefix      pfu ON us.prefixid = pfu.prefixid

                        WHERE
                            --rec.acqrecstatusid = 1 AND 
                            rec.acqrecid = :p0"

            DTData = QueryRows(exc, SQL, ACQRECID)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Lists the edit-history entries with editflag 1 that touched the given record, newest first.
    ''' Each row carries the officer's name and a label for the edit format.
    ''' </summary>
    Public Function GetHistoryRecord(ByVal ACQRECID As String) As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable

        Try
            ' The inner join to lib_acqrecedittransac ties history to the record. An edit that has
            ' several transaction rows for the same record therefore appears once per row. Format
            ' 1 maps to 'Edit each record', 2 to 'Global update', and any other value, null
            ' included, to 'Rollback'.
            SQL = "SELECT
                            eht.editdate,
                            eht.edittime,
                            eht.officerid,
                            ( nvl(pf.prefixabbnamethai, pf.prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS name,
                              editformat,
                            (
                                CASE
                                    WHEN eht.editformat = 1 THEN
                                        'Edit each record'
                                    WHEN eht.editformat = 2 THEN
                                        'Global update'
                                    ELSE
                                        'Rollback'
                                END
                            ) AS editformatName
                        FROM
                            lib_acqrecedithistory   eht
                            INNER JOIN lib_acqrecedittransac   etc ON eht.editid = etc.editid
                            INNER JOIN lib_ptofficer           po ON eht.officerid = po.officerid
                            INNER JOIN lib_ptmember            pm ON po.memberid = pm.memberid
                            LEFT JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid

                        WHERE
                            eht.editflag = 1 
                            AND etc.acqrecid = :p0 "

            ' The base string ends with a space after :p0, which keeps this appended clause valid
            ' without a leading space.
            SQL += "ORDER BY
                            eht.editid DESC"

            DTData = QueryRows(exc, SQL, ACQRECID)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Looks up a language's display name and acqflag. Because the filter uses LIKE, a caller can
    ''' pass % or _ wildcards, and a value without them matches only exactly.
    ''' </summary>
    Public Function LangcodeFlag(ByVal langcode As String) As DataTable
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTData As New DataTable

        Try
            SQL = "SELECT
                            nvl(langnameeng, langnamethai) AS language,
                            acqflag
                        FROM
                            lib_language
                        WHERE
                            langcode LIKE :p0"

            DTData = QueryRows(exc, SQL, langcode)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTData
    End Function
    ''' <summary>
    ''' Returns, as a string, how many acquisition records use the process. "0" means none. On error
    ''' the result is "". COUNT never yields null, so a successful call always returns digits.
    ''' </summary>
    Public Function ProcessUseFlag(ByVal processid As String) As String
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim Result As String = ""

        Try
            SQL = "SELECT
                            COUNT(*) AS processuse
                        FROM
                            lib_acqrecord
                        WHERE
                            processid = :p0"

            Result = QueryResult(exc, SQL, processid)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Deletes a process row and returns "Success", or "" if the statement throws. It does not
    ''' itself check usage; ProcessUseFlag is the separate count for that.
    ''' </summary>
    Public Function DeleteProcess(ByVal processid As String) As String
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute

        Try
            SQL = "DELETE FROM lib_acqrecprocess
                            WHERE
                                processid = :p0"
            ' ExecuteSql ignores the affected-row count, so deleting an id that does not exist
            ' still reports "Success".
            ExecuteSql(exc, SQL, processid)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try

        Return strResult
    End Function
    ''' <summary>
    ''' Reads the repeatable column of a MARC tag and maps it to a Boolean. If the query throws,
    ''' Result keeps its default of False.
    ''' </summary>
    Public Function GetRePeatTag(ByVal tagid As String) As Boolean
        Dim SQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim Result As Boolean

        Try
            SQL = "SELECT
                            repeatable
                        FROM
                            lib_bibtag
                        WHERE
                            tagid = :p0"

            ' QueryResult returns "" when no tag matches or the column is null, which leads to the
            ' Else branch.
            strResult = QueryResult(exc, SQL, tagid)
            If strResult = "1" Then
                Result = False
            Else
                Result = True
            End If
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return Result
    End Function
    Public Function DuplicateRecord(ByVal dt As DataTable, ByVal ACQRECID As String, steDup As String, ACQRECTYPEID As String) As DataTable
        Dim strfind As String = ""
        Dim dv As New DataView
        Dim num As Integer

        'Query DataTable
        strfind = String.Format("ACQRECTYPEID = {0} AND ACQRECID <> {1} AND DUPDATA like '%{2}%' ", ACQRECTYPEID, ACQRECID, steDup)
        strfind = RepleceForFilter(strfind)
        ' The filter runs against the caller's in-memory table, not the database. For type 3,
        ' record 15 and text "abc", it reads ACQRECTYPEID = 3 AND ACQRECID <> 15 AND DUPDATA like
        ' '%abc%'. The two ids are inserted without quotes, so they are compared as bare values,
        ' and the record being checked is excluded from its own duplicates.
        dv = New DataView(dt, strfind, "", DataViewRowState.CurrentRows)
        num = dv.Count

        Dim AcqrecordList As New ArrayList
        Dim CheckDup As Boolean
        If num Then
            For Each drv As DataRowView In dv
                AcqrecordList.Add(drv.Row("ACQRECCODE").ToString())
            Next
            CheckDup = True
        Else
            CheckDup = False
        End If
        Dim dt1 As New DataTable
        ' ToTable copies only the rows that pass the filter, keeping all the columns. When nothing
        ' matches, the caller gets an empty table with the same schema.
        dt1 = dv.ToTable
        Return dt1
    End Function

#End Region

    ''' <summary>
    ''' Returns the name of an acquisition source. The result is "" when the id has no row, the
    ''' value is null, or the query fails.
    ''' </summary>
    Public Function GetResourceName(ID As String) As String
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New Database.DbExecute
        Dim result As String = ""
        Try
            strSQL = "SELECT
                            ACQRECSOURCE
                        FROM
                            lib_acqrecsource
                        WHERE
                            acqrecsourceid = :p0"
            result = QueryResult(exc, strSQL, ID)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return result
    End Function

#Region "Budget"
    ''' <summary>
    ''' Returns every budget row with the highest budgetid first. If the query fails, the table
    ''' comes back empty.
    ''' </summary>
    Public Function GetRecBudget() As DataTable
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DtBudget As New DataTable
        Try
            strSQL = "SELECT
                            *
                        FROM
                            lib_acqrecbudget
                        ORDER BY
                            budgetid DESC"
            DtBudget = exc.GetRows(strSQL)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DtBudget
    End Function
    ''' <summary>
    ''' Finds budgets whose code matches budgetcode, ignoring the case of the stored code. Only the
    ''' column is lowered, so the caller must pass budgetcode already in lower case. When budgetid
    ''' is given, that budget is excluded, so editing a budget does not count itself as a duplicate.
    ''' </summary>
    Public Function GetDupBeforeAddBudget(ByVal budgetcode As String, Optional ByRef budgetid As String = "") As DataTable
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTGet As New DataTable


        Try
            strSQL = "SELECT
                            *
                        FROM
                            lib_acqrecbudget
                        WHERE 
                            lower(budgetcode) = :p0 "
            ' The trailing space after :p0 in the base query keeps this appended AND clause valid.
            ' budgetid is declared ByRef but is never assigned here.
            If Not budgetid = "" Then
                strSQL += "AND Budgetid <> :p1"
                DTGet = QueryRows(exc, strSQL, budgetcode, budgetid)
            Else
                DTGet = QueryRows(exc, strSQL, budgetcode)
            End If
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTGet
    End Function
    ''' <summary>
    ''' Returns all units that belong to one budget, sorted alphabetically by unit name.
    ''' </summary>
    Public Function GetUnutByBudgetID(ByRef budgetid As String) As DataTable
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTGet As New DataTable
        Try
            strSQL = "SELECT
                            *
                        FROM
                            lib_acqrecunit
                        WHERE
                            budgetid = :p0 
                        ORDER BY
                            unitname ASC"
            DTGet = QueryRows(exc, strSQL, budgetid)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTGet
    End Function
    ''' <summary>
    ''' Returns one unit together with its budget's details and its latest transaction.
    ''' </summary>
    Public Function DetailUnit(ByVal UNITID As String) As DataTable
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Dim DTResult As New DataTable
        Try
            ' The derived table rtm picks the highest ACQTRANSACID for each unit, and the second
            ' join fetches that single transaction row. A unit with no transactions still returns,
            ' with the transaction columns null. A unit whose budget row is missing returns
            ' nothing, because the budget join is inner.
            strSQL = "SELECT
                            ru.UNITID,
                            ru.UNITCODE,
                            ru.UNITNAME,
                            ru.PARENTUNIT,
                            ru.UNITSTATUS,
                            ru.UNITLOCK,
                            ru.BUDGETID,
                            rb.BUDGETCODE,
                            rb.BUDGETNAME,
                            rb.OPENDATE,
                            rb.OPENTIME,
                            rb.CLOSEDATE,
                            rb.CLOSETIME,
                            rb.STATUS,
                            rt.ACQTRANSACID,
                            rt.TRANSACDATE,
                            rt.TRANSACTIME,
                            rt.ACTID,
                            rt.ACQITEMID,
                            rt.REFUNIT,
                            rt.OFFICERID,
                            rt.FORECASTCOST,
                            rt.AVAILABLEAMOUNT,
                            rt.ACTUALCOST,
                            rt.ACTUALBALANCE,
                            rt.NOTE,
                            rt.REFTRANSACID
                            FROM
                                lib_acqrecunit      ru
                                INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                                LEFT JOIN  (select UNITID,max(ACQTRANSACID) ACQTRANSACID from lib_acqrectransac group by UNITID) rtm ON rtm.unitid = ru.unitid
                                LEFT JOIN lib_acqrectransac   rt ON (rtm.ACQTRANSACID) = rt.ACQTRANSACID
                            WHERE
                                ru.unitid = :p0"
            DTResult = QueryRows(exc, strSQL, UNITID)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return DTResult
    End Function
    ''' <summary>
    ''' Inserts a new unlocked unit (unitlock '0') and returns the id the database generated for it.
    ''' It returns "" if the connection does not open or the insert fails and is rolled back.
    ''' </summary>
    Public Function InsertUnit(ByVal UNITCODE As String, UNITNAME As String, PARENTUNIT As String, UNITSTATUS As String, ByVal BUDGETID As String) As String
        Dim exc As New DbExecute
        Dim conn As New Oracle.ManagedDataAccess.Client.OracleConnection()
        Dim strSql As String = ""
        Dim UNITID As String = ""
        ' A fresh OracleConnection is handed to OpenConn, and the command and transaction are then
        ' created on that same object.
        If exc.OpenConn(conn) = True Then

            Dim oc As Oracle.ManagedDataAccess.Client.OracleCommand = conn.CreateCommand()
            Dim otr As Oracle.ManagedDataAccess.Client.OracleTransaction = conn.BeginTransaction()
            oc.Transaction = otr
            Try
                strSql = "INSERT INTO LIB_ACQRECUNIT (
                            unitcode,
                            unitname,
                            parentunit,
                            unitstatus,
                            budgetid,
                            unitlock
                        ) VALUES (
                            :unitcode,
                            :unitname,
                            :parentunit,
                            :unitstatus,
                            :budgetid,
                            '0'
                        ) RETURNING unitid INTO :unitid"
                oc.CommandText = strSql
                oc.Parameters.Clear()
                ' BindByName is not set on this command, so values bind by position. The Add calls
                ' must follow the placeholder order in the statement, ending with the output
                ' unitid.
                oc.Parameters.Add("unitcode", UNITCODE)
                oc.Parameters.Add("unitname", UNITNAME)
                oc.Parameters.Add("parentunit", PARENTUNIT)
                oc.Parameters.Add("unitstatus", UNITSTATUS)
                oc.Parameters.Add("budgetid", BUDGETID)
                ' RETURNING ... INTO fills this output parameter during ExecuteNonQuery. It is
                ' declared Decimal and then turned into a string for the caller.
                Dim pUnitId As New Oracle.ManagedDataAccess.Client.OracleParameter("unitid", Oracle.ManagedDataAccess.Client.OracleDbType.Decimal)
                pUnitId.Direction = ParameterDirection.Output
                oc.Parameters.Add(pUnitId)
                oc.ExecuteNonQuery()
                ' The new UNITID is the one the insert returned.
                UNITID = pUnitId.Value.ToString()
                ' The id is read before the commit. If the commit throws, the Catch rolls back,
                ' but UNITID already holds the generated value and is still returned.
                otr.Commit()
            Catch ex As Exception
                otr.Rollback()
                _GETError = exc.GetError
            Finally
                exc.CloseConn(Nothing)
            End Try


        End If
        Return UNITID
    End Function
    ''' <summary>
    ''' Sums FORECASTCOST over the unit's transactions whose ACTID is 1 or 2. With no such rows SUM
    ''' gives null, and QueryResult turns that into "" rather than "0".
    ''' </summary>
    Public Function GetUnitRootSum(UNITID As String) As String
        Dim strSql As String = ""
        Dim strResult As String = ""
        Dim exc As New Database.DbExecute
        Dim result As String = ""
        Try
            strSql = "select Sum(FORECASTCOST) as FORECASTCOST from lib_acqrectransac where ACTID IN(1,2) and unitid= :p0"
            result = QueryResult(exc, strSql, UNITID)
            strResult = "Success"
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Renames or re-codes a unit and sets its status. Returns True when ExecuteSql finishes, and
    ''' False, the Boolean default, when it throws.
    ''' </summary>
    Public Function UpdateUnit(ByVal UNITCODE As String, UNITNAME As String, UNITSTATUS As String, ByVal UNITID As String) As Boolean
        Dim strSQL As String = ""
        Dim strResult As Boolean
        Dim exc As New DbExecute

        Try
            strSQL = "UPDATE lib_acqrecunit
                    SET
                        unitcode = :p0,
                        unitname = :p1,
                        unitstatus = :p2
                    WHERE
                        unitid = :p3"
            ExecuteSql(exc, strSQL, UNITCODE, UNITNAME, UNITSTATUS, UNITID)
            strResult = True
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return strResult
    End Function
    ''' <summary>
    ''' Deletes a unit row, returning True unless the statement throws. It does not consult
    ''' CheckTransBeforeDel or CheckParentUnitBeforeDel; those are separate checks.
    ''' </summary>
    Public Function DelUnit(UNITID As String) As Boolean
        Dim strSQL As String = ""
        Dim strResult As String = ""
        Dim exc As New DbExecute
        Try
            strSQL = "DELETE FROM lib_acqrecunit
                        WHERE
                            unitid = :p0"
            ExecuteSql(exc, strSQL, UNITID)
            strResult = "Success"
            Return True
        Catch ex As Exception
            _GETError = exc.GetError
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the unit has no transactions. If the query throws, the function ends
    ''' without a Return and so yields False.
    ''' </summary>
    Public Function CheckTransBeforeDel(UNITID As String) As Boolean
        Dim strSQL As String = ""
        Dim exc As New Database.DbExecute
        Try
            strSQL = "SELECT
                        acqtransacid
                    FROM
                        lib_acqrectransac
                    WHERE
                        unitid = :p0"
            Dim dtData As DataTable = QueryRows(exc, strSQL, UNITID)
            ' A single transaction row is enough to report that the unit cannot be removed.
            If Not dtData.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
    End Function
    ''' <summary>
    ''' Returns True when no unit names this one as its parent. As above, an exception leaves no
    ''' Return and yields False.
    ''' </summary>
    Public Function CheckParentUnitBeforeDel(UNITID As String) As Boolean
        Dim strSQL As String = ""
        Dim exc As New Database.DbExecute
        Try
            strSQL = "select count(UNITID) UNITID from lib_acqrecunit where parentunit = :p0"
            Dim result As String = QueryResult(exc, strSQL, UNITID)
            ' The count comes back as text, so only an exact "0" allows deletion. A "" from a
            ' failed open also returns False.
            If Not result = "0" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
    End Function
    ''' <summary>
    ''' Writes Status into unitlock unchanged; InsertUnit creates units with '0'. Returns True when
    ''' the update finishes and False if it throws.
    ''' </summary>
    Public Function LockUnit(ByVal UNITID As String, Status As String) As Boolean
        Dim strSQL As String = ""
        Dim strResult As Boolean
        Dim exc As New DbExecute

        Try
            strSQL = "UPDATE lib_acqrecunit
                            SET
                                unitlock = :p0
                            WHERE
                                unitid = :p1"
            ExecuteSql(exc, strSQL, Status, UNITID)
            strResult = True
        Catch ex As Exception
            _GETError = exc.GetError
        End Try
        Return strResult
    End Function
#End Region

    ''' <summary>
    ''' Builds a command on the already-open exc.Conn and binds each value in order to a parameter
    ''' named p0, p1 and so on. Every SQL string passed through the helpers must therefore use :p0,
    ''' :p1 … in the same order as the values, so that the first value fills :p0 and the second
    ''' fills :p1.
    ''' </summary>
    Private Function BindCommand(exc As DbExecute, sql As String, values() As Object) As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim oc As Oracle.ManagedDataAccess.Client.OracleCommand = exc.Conn.CreateCommand()
        ' Binding by name lets one placeholder appear more than once and keeps values tied to
        ' names rather than to position.
        oc.BindByName = True
        oc.CommandText = sql
        ' An empty values array adds no parameters, so SQL without placeholders also works through
        ' these helpers.
        For i As Integer = 0 To values.Length - 1
            oc.Parameters.Add("p" & i, values(i))
        Next
        Return oc
    End Function

    ''' <summary>
    ''' Runs a query and returns its rows. If the connection does not open, it returns an empty
    ''' table without raising an error. Query errors are not caught here and pass to the caller's
    ''' Catch.
    ''' </summary>
    Private Function QueryRows(exc As DbExecute, sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        If exc.OpenConn(Nothing) = True Then
            Try
                Using da As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(BindCommand(exc, sql, values))
                    da.Fill(dt)
                End Using
            Finally
                ' The Finally closes the connection even when Fill throws, so each call leaves no
                ' connection open.
                exc.CloseConn(Nothing)
            End Try
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Runs a query and returns the first column of the first row as a string, or "" when there is
    ''' no row or the value is null.
    ''' </summary>
    Private Function QueryResult(exc As DbExecute, sql As String, ParamArray values() As Object) As String
        Dim result As String = ""
        If exc.OpenConn(Nothing) = True Then
            Try
                Dim value As Object = BindCommand(exc, sql, values).ExecuteScalar()
                ' ExecuteScalar yields Nothing when no row is returned and DBNull when the value
                ' is null; both cases leave the result as "".
                If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                    result = value.ToString()
                End If
            Finally
                exc.CloseConn(Nothing)
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows. It does nothing when the connection fails to open,
    ''' and it raises any execution error to the caller after closing the connection.
    ''' </summary>
    Private Sub ExecuteSql(exc As DbExecute, sql As String, ParamArray values() As Object)
        If exc.OpenConn(Nothing) = True Then
            Try
                ' The affected-row count is discarded, so a statement that matches zero rows is
                ' not told apart from one that changes rows.
                BindCommand(exc, sql, values).ExecuteNonQuery()
            Finally
                exc.CloseConn(Nothing)
            End Try
        End If
    End Sub

End Class
