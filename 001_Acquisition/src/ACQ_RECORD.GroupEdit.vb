' Edits acquisition records in LIB_ACQRECORD and reads them back, along with lookups for
' bibliographic matches, upload locations and edit-history ids. UpdateGroblesACQ is the central
' path. It snapshots the record, applies one group of column changes inside a transaction, logs
' edit history and a before/after pair, commits, and may then upload order and invoice evidence
' files. The read methods each create their own Database.DbExecute and pass parameterised queries
' through the shared LoadRows and LoadResult helpers, which open and close the connection on every
' call. Failures copy db.GetError into _GETError and return an empty string or an empty table.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Partial Public Class ACQ_RECORD

    ''' <summary>
    ''' Applies the change selected by GroType to one record and returns "Success", or an empty
    ''' string if the connection cannot open or any step fails. ValueID carries the new value, and
    ''' for GroBudget and GroOrder it holds several pipe-separated parts. When frist is False, an
    ''' edit-history row is also written under Editid, and GroOrder files are uploaded after the
    ''' commit. Flag, when non-empty, also sets completeflag in the same transaction.
    ''' </summary>
    Public Function UpdateGroblesACQ(ACQID As String, ValueID As String, frist As Boolean, Editid As String, DDate As String, TTime As String, officeid As String, GroType As String, Flag As String) As String
        Dim SQL As String = ""
        Dim myTable As New DataTable
        Dim myTable1 As New DataTable
        ' Becomes True once the first column is written into the GroOrder SET clause, so that each
        ' later column is prefixed with a comma.
        Dim falg As Boolean
        Dim result As String = ""
        ' Holds the record's column values joined by "|" before the change (txtcheck) and after it
        ' (txtcheck2). Both are stored as predata and postdata in LIB_ACQRECEDITTRANSAC.
        Dim txtcheck As String = ""
        Dim txtcheck2 As String = ""
        Dim db As New Database.DbExecute
        Try
            If (db.OpenConn) Then
                Dim comm As OracleCommand = db.Conn.CreateCommand
                ' Binding by name lets each statement below match parameters to their :names
                ' instead of by the order they were added.
                comm.BindByName = True
                ' Every write below shares this one transaction, so an exception before Commit
                ' undoes the flag update, the group update and both log inserts together.
                Dim Ocm As OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = Ocm
                Dim dr As OracleDataReader
                Dim Checkdata As Boolean = False
                Dim Checkdata1 As Boolean = False
                Try
                    ' The "before" snapshot is read through a separate DbExecute, before any
                    ' update runs, so it reflects the committed row. Its column list matches the
                    ' SELECT used for the "after" snapshot, so the two strings line up position by
                    ' position.
                    myTable = GetDataACQRECORD(ACQID)
                    For Each myColumn As DataColumn In myTable.Columns
                        If (Checkdata) Then
                            txtcheck &= "|"
                        Else
                            Checkdata = True
                        End If
                        ' Oracle reports unquoted column names in upper case, which is why the
                        ' price columns are matched as "COVERPRICE" and "NETPRICE".
                        Select Case myColumn.ToString
                            Case "COVERPRICE", "NETPRICE"
                                ' Prices are normalised to two decimals without grouping, so 350
                                ' becomes "350.00" and 1234.5 becomes "1234.50". A null price
                                ' makes CDec throw, which leads to the Catch and a rollback.
                                txtcheck &= String.Format("{0}", Format(CDec(myTable.Rows(0)(myColumn.ToString)), "##0.00"))
                            Case Else
                                txtcheck &= String.Format("{0}", myTable.Rows(0)(myColumn.ToString))
                        End Select
                    Next

                    ' The completeflag update runs right away. Its parameters are left on comm, so
                    ' each GroType case below clears them before adding its own.
                    If Flag <> "" Then
                        SQL = "UPDATE lib_acqrecord
                                    SET
                                        completeflag = :flag
                                    WHERE
                                        acqrecid = :acqid"
                        comm.CommandText = SQL
                        comm.Parameters.Add("flag", Flag)
                        comm.Parameters.Add("acqid", ACQID)
                        comm.ExecuteNonQuery()

                    End If

                    ' Each case only prepares SQL and parameters. The shared ExecuteNonQuery after
                    ' the Select runs whichever statement was chosen.
                    Select Case GroType
                        Case "GroProcess"
                            SQL = "UPDATE lib_acqrecord
                                    SET
                                        processid = :valueid
                                    WHERE
                                        acqrecid = :acqid"
                            comm.Parameters.Clear()
                            comm.Parameters.Add("valueid", ValueID)
                            comm.Parameters.Add("acqid", ACQID)
                        Case "GroLanguage"
                            SQL = "UPDATE lib_acqrecord
                                    SET
                                        LANGCODE = :valueid
                                    WHERE
                                        acqrecid = :acqid"
                            comm.Parameters.Clear()
                            comm.Parameters.Add("valueid", ValueID)
                            comm.Parameters.Add("acqid", ACQID)
                        Case "GroBudget"
                            ' ValueID is expected as "budgetid|unitid". For example, "B7|U2" sets
                            ' budgetid to B7 and unitid to U2.
                            Dim text = ValueID.Split("|")

                            SQL = "UPDATE LIB_ACQRECORD
                                        SET
                                            budgetid = :budgetid,
                                            unitid = :unitid
                                        WHERE
                                            acqrecid = :acqid"
                            comm.Parameters.Clear()
                            comm.Parameters.Add("budgetid", text(0))
                            comm.Parameters.Add("unitid", text(1))
                            comm.Parameters.Add("acqid", ACQID)


                        ' Reject ignores ValueID and sets the status to '0'. Getinfomation only
                        ' returns records whose status is 1, so a rejected record no longer
                        ' appears there.
                        Case "Reject"
                            SQL = "UPDATE lib_acqrecord
                                    SET
                                        ACQRECSTATUSID = '0'
                                    WHERE
                                        acqrecid = :acqid"
                            comm.Parameters.Clear()
                            comm.Parameters.Add("acqid", ACQID)
                        Case "GroOrder"
                            ' ValueID is read as four pipe-separated parts: order number, order
                            ' evidence path, invoice number and invoice evidence path. Any part
                            ' may be empty.
                            Dim text = ValueID.Split("|")
                            Dim filename1 As String = ""
                            Dim filename2 As String = ""
                            ' A stored file name is the source name without its extension, then
                            ' "_", then DDate and TTime, then the original extension. For example,
                            ' "C:\x\po.pdf" becomes "po_" + DDate + TTime + ".pdf". The upload
                            ' step below rebuilds the same name, so the database and the uploaded
                            ' file agree.
                            If (text(1).ToString.Length <> 0) Then filename1 = String.Format("{0}_{1}{2}{3}", System.IO.Path.GetFileNameWithoutExtension(text(1)), DDate, TTime, New System.IO.FileInfo(text(1)).Extension) Else filename1 = ""
                            If (text(3).ToString.Length <> 0) Then filename2 = String.Format("{0}_{1}{2}{3}", System.IO.Path.GetFileNameWithoutExtension(text(3)), DDate, TTime, New System.IO.FileInfo(text(3)).Extension) Else filename2 = ""

                            comm.Parameters.Clear()
                            SQL = "UPDATE LIB_ACQRECORD
                                        SET"
                            ' Only non-empty parts become columns. For example, "PO1||INV9|"
                            ' produces " ordernumber = :ordernumber, invoicenumber =
                            ' :invoicenumber".
                            If (text(0).Length <> 0) Then

                                If (Not falg) Then
                                    SQL &= " ordernumber = :ordernumber"
                                    comm.Parameters.Add("ordernumber", text(0))
                                    falg = True
                                End If

                            End If

                            If (filename1.Length <> 0) Then
                                If (Not falg) Then
                                    SQL &= " orderevdpath = :orderevdpath"
                                    falg = True
                                Else
                                    SQL &= ", orderevdpath = :orderevdpath"
                                End If
                                comm.Parameters.Add("orderevdpath", filename1)

                            End If
                            If (text(2).Length <> 0) Then
                                If (Not falg) Then
                                    SQL &= " invoicenumber = :invoicenumber"
                                    falg = True
                                Else
                                    SQL &= ", invoicenumber = :invoicenumber"
                                End If
                                comm.Parameters.Add("invoicenumber", text(2))

                            End If
                            If (filename2.Length <> 0) Then
                                If (Not falg) Then
                                    SQL &= " invoiceevdpath = :invoiceevdpath"
                                    falg = True
                                Else
                                    SQL &= ", invoiceevdpath = :invoiceevdpath"
                                End If
                                comm.Parameters.Add("invoiceevdpath", filename2)

                            End If
                            SQL &= " WHERE
                                            acqrecid = :acqid"
                            comm.Parameters.Add("acqid", ACQID)
                    End Select

                    ' Runs the statement prepared by the matching case. It uses the same
                    ' connection and transaction as the flag update.
                    comm.CommandText = SQL
                    comm.ExecuteNonQuery()

                    Dim EDITFORMAT As Integer
                    ' The edit-history row is written only when frist is False. EDITFORMAT records
                    ' 0 for a rejection and 2 for any other group edit.
                    If (Not frist) Then
                        If (GroType <> "Reject") Then
                            EDITFORMAT = 2
                        Else
                            EDITFORMAT = 0
                        End If


                        ' editflag is always written as '1', which is the value GetEditIDMaxSHow
                        ' and GetOfficeidfromeditid filter on.
                        SQL = "INSERT INTO LIB_ACQRECEDITHISTORY (
                                    editid,
                                    editdate,
                                    edittime,
                                    editformat,
                                    editflag,
                                    officerid
                                ) VALUES (
                                    :editid,
                                    :editdate,
                                    :edittime,
                                    :editformat,
                                    '1',
                                    :officerid
                                )"

                        comm.CommandText = SQL
                        comm.Parameters.Clear()
                        comm.Parameters.Add("editid", Editid)
                        comm.Parameters.Add("editdate", DDate)
                        comm.Parameters.Add("edittime", TTime)
                        comm.Parameters.Add("editformat", EDITFORMAT.ToString)
                        comm.Parameters.Add("officerid", officeid)

                        comm.ExecuteNonQuery()


                    End If

                    ' The "after" snapshot runs on the transaction's own command, so it sees the
                    ' uncommitted changes made above.
                    SQL = "SELECT
                                    createdate,
                                    createtime,
                                    title,
                                    author,
                                    isbnissn,
                                    quantity,
                                    coverprice,
                                    netprice,
                                    completeflag,
                                    budgetid,
                                    unit,
                                    prioid,
                                    createofficer,
                                    ordernumber,
                                    orderevdpath,
                                    invoicenumber,
                                    invoiceevdpath,
                                    acqreccode,
                                    unitid,
                                    acqrecstatusid,
                                    publisherid,
                                    vdid,
                                    acqrecsourceid,
                                    langcode,
                                    expiredate,
                                    acqrectypeid,
                                    note,
                                    year,
                                    edition,
                                    locationid,
                                    reason,
                                    processid,
                                    userid
                                FROM
                                    lib_acqrecord
                                WHERE
                                    acqrecid = :acqid"
                    comm.CommandText = SQL
                    comm.Parameters.Clear()
                    comm.Parameters.Add("acqid", ACQID)
                    dr = comm.ExecuteReader
                    myTable1.Load(dr)


                    For Each myColumn As DataColumn In myTable1.Columns
                        If (Checkdata1) Then
                            txtcheck2 &= "|"
                        Else
                            Checkdata1 = True
                        End If
                        Select Case myColumn.ToString
                            Case "COVERPRICE", "NETPRICE"
                                txtcheck2 &= String.Format("{0}", Format(CDec(myTable1.Rows(0)(myColumn.ToString)), "##0.00"))
                            Case Else
                                txtcheck2 &= String.Format("{0}", myTable1.Rows(0)(myColumn.ToString))
                        End Select
                    Next
                    ' The before/after pair is inserted for every call, including when frist is
                    ' True, under the same Editid as the history row.
                    SQL = "INSERT INTO LIB_ACQRECEDITTRANSAC (
                                    edittransacid,
                                    predata,
                                    postdata,
                                    acqrecid,
                                    editid
                                ) VALUES (
                                    '1',
                                    :predata,
                                    :postdata,
                                    :acqid,
                                    :editid
                                )"

                    comm.CommandText = SQL
                    comm.Parameters.Clear()
                    comm.Parameters.Add("predata", txtcheck)
                    comm.Parameters.Add("postdata", txtcheck2)
                    comm.Parameters.Add("acqid", ACQID)
                    comm.Parameters.Add("editid", Editid)

                    comm.ExecuteNonQuery()
                    ' The commit happens before any file upload, so an upload failure cannot undo
                    ' the database changes. Such a failure is only reported through the message
                    ' box in the handler.
                    Ocm.Commit()
                    If (Not frist) Then
                        If GroType = "GroOrder" Then

                            ' The two evidence paths are taken again from ValueID at positions 1
                            ' and 3. Empty paths are skipped, so only supplied files become upload
                            ' targets.
                            Dim text As String() = ValueID.Split("|")
                            Dim ListPath As New ArrayList
                            Dim ListFilename As New ArrayList

                            ListPath.Add(text(1))
                            ListPath.Add(text(3))

                            Dim targets As New List(Of BelsaVik.FileUploader.UploadTarget)
                            ' Getfileurl returns "url|download", and only the part before the
                            ' first "|" is used as each target's destination.
                            currentPath = Getfileurl()
                            For Each pathvalue As String In ListPath
                                If pathvalue.Length <> 0 Then
                                    Dim filenames As String = String.Format("{0}_{1}{2}{3}", System.IO.Path.GetFileNameWithoutExtension(pathvalue), DDate, TTime, New System.IO.FileInfo(pathvalue).Extension)
                                    ListFilename.Add(filenames)
                                    targets.Add(New BelsaVik.FileUploader.UploadTarget(
                              currentPath.Split("|")(0),
                              pathvalue,
                              "invoice",
                              filenames, "", "", "", "", ""
                          ))

                                End If
                            Next

                            Dim file As New FileUploader

                            ' The handler reports each failed upload with the message passed back
                            ' by FileUploader. It does nothing on success.
                            AddHandler file.UploadFileCompleted, Sub(success As Boolean, message As String)
                                                                     If Not success Then
                                                                         MessageBox.Show(String.Format("ไม่สามารถอัพโหลดไฟล์ {0} ได้", message), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                                     End If
                                                                 End Sub

                            file.StartUpload(targets.ToArray)
                        End If
                    End If
                    result = "Success"
                Catch ex As Exception
                    ' Any failure inside the transaction rolls back all writes and shows the code
                    ' "06", then formId, 102 and 1, joined by dots, followed by the exception
                    ' text. result stays empty.
                    Ocm.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    ' Closing runs whether the commit succeeded or not, so the connection is never
                    ' left open by this method.
                    db.CloseConn()
                End Try
            End If


        Catch ex As Exception
            ' This catches errors raised outside the inner block, such as a failure while opening
            ' the connection.
            _GETError = db.GetError

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Looks up a bibliographic record whose ISBN/ISSN equals ISN through the join on lib_bibisbn.
    ''' It returns the first bibid found, or an empty string when there is no match or an error
    ''' occurs.
    ''' </summary>
    Public Function DuplicateISN(ISN As String) As String
        Dim SQL As String = ""
        Dim result As String = ""
        Dim db As New Database.DbExecute
        Try
            SQL = "SELECT
                            a.bibid
                        FROM
                            lib_bibinfo   a
                            INNER JOIN lib_bibisbn   b ON a.bibid = b.bibid
                        WHERE
                            b.isbnissn = :isn"
            Dim params As New Dictionary(Of String, String)
            params.Add("isn", ISN)
            result = LoadResult(db, SQL, params)

        Catch ex As Exception
            _GETError = db.GetError

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Reads the Acquisition upload location as one string joining url and download with "|". The
    ''' result is empty if the query yields nothing or fails.
    ''' </summary>
    Public Function Getfileurl() As String
        Dim SQL As String = ""
        Dim result As String = ""
        Dim db As New Database.DbExecute
        Try
            SQL = "SELECT
                        url
                        || '|'
                        || download link
                    FROM
                        lib_fileurl
                    WHERE
                        download IS NOT NULL
                        AND groupname = 'Acquisition'
                    ORDER BY
                        groupname"

            result = db.GetResult(SQL)

        Catch ex As Exception
            _GETError = db.GetError

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns joined display details for active records (status 1). acqrecid may be one id or a
    ''' comma-separated list. Names prefer the Thai or English column through nvl, and vendor and
    ''' publisher names appear only when their flag is 1.
    ''' </summary>
    Public Function Getinfomation(acqrecid As String) As DataTable
        Dim SQL As String = ""
        Dim result As String = ""
        Dim db As New Database.DbExecute
        Dim myTable As New DataTable
        Try
            SQL = "SELECT
                            rt.acqrectypeid,
                            nvl(rt.rectypenamethai, rt.rectypenameeng) AS typename,
                            rec.acqrecid,
                            rec.completeflag,
                            rec.acqreccode,
                            prio.prioid,
                            prio.priority,
                            rec.createdate,
                            rec.createtime,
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
                            nvl(UNITNAME,UNITCODE) AS unitname,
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
                            LEFT JOIN lib_ptmember        pm ON ofc.memberid = pm.memberid
                            LEFT JOIN lib_prefix          pfo ON pm.prefixid = pfo.prefixid
                            LEFT JOIN lib_ptuser          pt ON rec.userid = pt.userid
                            LEFT JOIN lib_ptmember        us ON us.memberid = pt.memberid
                            LEFT JOIN lib_prefix          pfu ON us.prefixid = pfu.prefixid
                        WHERE
                            rec.acqrecstatusid = 1 AND "
            Dim params As New Dictionary(Of String, String)
            ' A comma at position 2 or later counts as a list. A comma at the very start falls to
            ' the single-id branch, which binds the whole string as one value.
            If (InStr(acqrecid, ",") > 1) Then
                Dim acqID As String() = acqrecid.Split(",")
                Dim check As Boolean = False
                For Each item In acqID
                    ' Parameter names are numbered from the dictionary count, so "5,7" yields
                    ' "(rec.acqrecid = :acqid0 OR rec.acqrecid = :acqid1 )". The parentheses keep
                    ' the OR chain under the status filter that ends the base SQL with "AND ".
                    Dim paramName As String = "acqid" & params.Count
                    If Not check Then
                        SQL &= String.Format("(rec.acqrecid = :{0} ", paramName)
                        check = True
                    Else
                        SQL &= String.Format("OR rec.acqrecid = :{0} ", paramName)
                    End If
                    params.Add(paramName, CStr(item))

                Next
                SQL &= ")"
            Else
                SQL &= "rec.acqrecid = :acqid"
                params.Add("acqid", acqrecid)
            End If



            myTable = LoadRows(db, SQL, params)
            result = "Success"
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return myTable
    End Function

    ''' <summary>
    ''' Returns catalogue details for one bibid or a comma-separated list of them, using the same
    ''' list detection as Getinfomation. DISTINCT removes duplicate rows where the left joins
    ''' produce repeats.
    ''' </summary>
    Public Function GetinfomationBIBID(bibID As String) As DataTable
        Dim SQL As String = ""
        Dim result As String = ""
        Dim db As New Database.DbExecute
        Dim myTable As New DataTable

        Try
            SQL = "SELECT
                            DISTINCT( a.bibid) bibid,
                            a.title            title,
                            a.author           author,
                            a.publisher        publisher,
                            a.callnumber       callnumber,
                            a.edition          edition,
                            a.callnumbersort   callnumbersort,
                            a.pubbeyear        year,
                            b.isbnissn         isbnissn,
                            mt.mattypename     mattypename,
                            lg.langnameeng     langname,
                            bs.bibstatusname   bibstatusname
                        FROM
                            lib_bibinfo        a
                            LEFT JOIN lib_bibisbn        b ON a.bibid = b.bibid
                            LEFT JOIN lib_materialtype   mt ON a.mattypeid = mt.mattypeid
                            LEFT JOIN lib_bibstatus      bs ON a.bibstatusid = bs.bibstatusid
                            LEFT JOIN lib_language       lg ON a.lang = lg.langcode
                        WHERE "
            Dim params As New Dictionary(Of String, String)
            If (InStr(bibID, ",") > 1) Then
                Dim bibIDs As String() = bibID.Split(",")
                Dim check As Boolean = False
                For Each item In bibIDs
                    Dim paramName As String = "bibid" & params.Count
                    If Not check Then
                        ' Values are compared with LIKE and bound exactly as given, so matching
                        ' depends on whatever wildcards the caller includes. Without any, each
                        ' comparison behaves as an equality test.
                        SQL &= String.Format("a.bibid LIKE :{0} ", paramName)
                        check = True
                    Else
                        SQL &= String.Format("OR a.bibid LIKE :{0} ", paramName)
                    End If
                    params.Add(paramName, CStr(item))

                Next
            Else
                SQL &= "a.bibid LIKE :bibid"
                params.Add("bibid", bibID)
            End If

            myTable = LoadRows(db, SQL, params)
            result = "Success"
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return myTable
    End Function
    ''' <summary>
    ''' Reads the fixed column list of one record. UpdateGroblesACQ uses it as the "before"
    ''' snapshot, so this list must stay in step with the "after" SELECT there.
    ''' </summary>
    Public Function GetDataACQRECORD(ACQRECID As String) As DataTable
        Dim SQL As String = ""
        Dim result As String = ""
        Dim db As New Database.DbExecute
        Dim myTable As New DataTable
        Try
            SQL = "SELECT
                        createdate,
                        createtime,
                        title,
                        author,
                        isbnissn,
                        quantity,
                        coverprice,
                        netprice,
                        completeflag,
                        budgetid,
                        unit,
                        prioid,
                        createofficer,
                        ordernumber,
                        orderevdpath,
                        invoicenumber,
                        invoiceevdpath,
                        acqreccode,
                        unitid,
                        acqrecstatusid,
                        publisherid,
                        vdid,
                        acqrecsourceid,
                        langcode,
                        expiredate,
                        acqrectypeid,
                        note,
                        year,
                        edition,
                        locationid,
                        reason,
                        processid,
                        userid
                    FROM
                        lib_acqrecord
                    WHERE
                        acqrecid = :acqid"
            Dim params As New Dictionary(Of String, String)
            params.Add("acqid", ACQRECID)
            myTable = LoadRows(db, SQL, params)
            result = "Success"
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return myTable
    End Function
    ''' <summary>
    ''' Proposes the next edit id as the current maximum plus one, or "1" when the table is empty.
    ''' For example, a maximum of 41 gives "42". Nothing is reserved, so the id is only claimed once
    ''' a row is inserted with it.
    ''' </summary>
    Public Function GetEditIDMax() As String
        Dim SQL As String = ""
        Dim db As New Database.DbExecute
        Dim result As String = ""
        Try
            SQL = "Select Max(EDITID) as EDITID  from lib_acqrecedithistory"
            result = db.GetResult(SQL)
            If result = "" Then
                result = "1"
            Else
                result = CStr(CInt(result) + 1)
            End If
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Proposes the next record id in the same way: the maximum ACQRECID plus one, or "1" when
    ''' there are no records.
    ''' </summary>
    Public Function GetacqIDMax() As String
        Dim SQL As String = ""
        Dim db As New Database.DbExecute
        Dim result As String = ""
        Try
            SQL = "Select Max(ACQRECID) as ACQRECID  from LIB_ACQRECORD"
            result = db.GetResult(SQL)
            If result = "" Then
                result = "1"
            Else
                result = CStr(CInt(result) + 1)
            End If
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the highest edit id among rows with editflag 1 exactly as GetResult gives it,
    ''' without adding one.
    ''' </summary>
    Public Function GetEditIDMaxSHow() As String
        Dim SQL As String = ""
        Dim db As New Database.DbExecute
        Dim result As String = ""
        Try
            SQL = "Select Max(EDITID) as EDITID  from lib_acqrecedithistory where editflag=1"
            result = db.GetResult(SQL)

        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Finds the officer who made a flagged edit. It returns an empty string if no row matches or
    ''' the value is null.
    ''' </summary>
    Public Function GetOfficeidfromeditid(editid As String) As String
        Dim SQL As String = ""
        Dim db As New Database.DbExecute
        Dim result As String = ""
        Try
            SQL = "Select officerid from lib_acqrecedithistory where editflag=1 and editid = :editid"
            Dim params As New Dictionary(Of String, String)
            params.Add("editid", editid)
            result = LoadResult(db, SQL, params)

        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Runs a query with every dictionary entry bound by name as a string value and loads all rows
    ''' into a new table. If the connection cannot open, the table comes back empty. The connection
    ''' is closed in Finally even when the query throws, and the exception still reaches the
    ''' caller's Catch.
    ''' </summary>
    Private Shared Function LoadRows(db As Database.DbExecute, SQL As String, params As Dictionary(Of String, String)) As DataTable
        Dim myTable As New DataTable
        If (db.OpenConn) Then
            Try
                Using comm As OracleCommand = db.Conn.CreateCommand
                    comm.BindByName = True
                    comm.CommandText = SQL
                    For Each param As KeyValuePair(Of String, String) In params
                        comm.Parameters.Add(param.Key, param.Value)
                    Next
                    Using dr As OracleDataReader = comm.ExecuteReader
                        myTable.Load(dr)
                    End Using
                End Using
            Finally
                db.CloseConn()
            End Try
        End If
        Return myTable
    End Function

    ''' <summary>
    ''' Reduces a query to its first cell. No rows, no columns or a DBNull value all give an empty
    ''' string, so callers cannot tell a missing row from a null.
    ''' </summary>
    Private Shared Function LoadResult(db As Database.DbExecute, SQL As String, params As Dictionary(Of String, String)) As String
        Dim myTable As DataTable = LoadRows(db, SQL, params)
        If myTable.Rows.Count = 0 OrElse myTable.Columns.Count = 0 OrElse IsDBNull(myTable.Rows(0)(0)) Then
            Return ""
        End If
        Return myTable.Rows(0)(0).ToString
    End Function
End Class
