' Reads people, vendors, publishers, priorities and acquisition processes from the library
' database, and writes the process settings the acquisition screens use. Each method creates its
' own BelsaVik.Database.DbExecute, builds one SQL statement, and runs it with GetRows, GetResult
' or Execute. On an exception each method copies dbexec.GetError into the class field _GETError
' and still returns: a DataTable that may be empty, or a string that is only "Success" when the
' statement ran. Text arguments are placed inside quoted SQL literals after each single quote is
' doubled. The lookup methods for dropdowns insert a "-1" placeholder row at index 0 so that it is
' listed first.
Imports BelsaVik

Partial Public Class ACQ_RECORD


    ''' <summary>
    ''' Returns contact data for the member linked to an officer id. Thai name parts are used when
    ''' present, otherwise the English ones; mobile is preferred over the office phone. Because
    ''' lib_prefix is an INNER JOIN, a member whose prefixid has no prefix row is not returned. The
    ''' WHERE test on officerid, a column from the left-joined officer table, drops members with no
    ''' officer row. The result has one row per matching officer and user combination.
    ''' </summary>
    Public Function GetOFFICEPerson(officerid As String) As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            ' Doubling quotes keeps the id inside the literal: O'Neil becomes 'O''Neil' in the
            ' SQL.
            sql = String.Format("SELECT
                            pm.memberid,
                            pu.userid,
                            officerid,
                            nvl(prefixabbnamethai, prefixabbnameeng) AS prefix,
                            nvl(fnamethai, fnameeng) AS fname,
                            nvl(lnamethai, lnameeng) AS lname,
                            pm.email,
                            nvl(mobile, teloffice) AS tel
                        FROM
                            lib_ptmember    pm
                            INNER JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid
                            LEFT JOIN lib_ptofficer   po ON pm.memberid = po.memberid
                            LEFT JOIN lib_ptuser    pu ON pm.memberid = pu.memberid
                        WHERE
                    officerid = '{0}'", Replace(officerid, "'", "''"))
            dt = dbexec.GetRows(sql)
            msg = "Success"


        Catch ex As Exception
            ' GetRows raised an error, so dt keeps the empty table created above and the caller
            ' gets zero rows. The details are in _GETError.
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Looks up display data for a login user id, starting from lib_ptuser. The prefix is a LEFT
    ''' JOIN here, so a member with no prefix row is still returned, with a null prefix. This
    ''' differs from GetOFFICEPerson and GetUSERPerson, which leave such members out.
    ''' </summary>
    Public Function GetInfo(ByVal UserID As String) As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = String.Format("SELECT
                        nvl(pf.prefixabbnamethai, pf.prefixabbnameeng) as prefix,
                        nvl(pm.fnamethai, pm.fnameeng) AS fname,
                        nvl(pm.lnamethai, pm.lnameeng) AS lname,
                        nvl(pm.mobile, pm.teloffice) AS tel,
                        pm.email
                    FROM
                        lib_ptuser     pu
                        INNER JOIN lib_ptmember   pm ON pu.memberid = pm.memberid
                        LEFT JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid
                    WHERE
                        userid = '{0}'", Replace(UserID, "'", "''"))
            dt = dbexec.GetRows(sql)
            msg = "Success"

        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Same columns and joins as GetOFFICEPerson, but it filters on pm.memberid. The officerid and
    ''' userid columns come back null when the member has no officer or user row.
    ''' </summary>
    Public Function GetUSERPerson(memberid As String) As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = String.Format("SELECT
                            pm.memberid,
                            pu.userid,
                            officerid,
                            nvl(prefixabbnamethai, prefixabbnameeng) AS prefix,
                            nvl(fnamethai, fnameeng) AS fname,
                            nvl(lnamethai, lnameeng) AS lname,
                            pm.email,
                            nvl(mobile, teloffice) AS tel
                        FROM
                            lib_ptmember    pm
                            INNER JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid
                            LEFT JOIN lib_ptofficer   po ON pm.memberid = po.memberid
                            LEFT JOIN lib_ptuser    pu ON pm.memberid = pu.memberid
                        WHERE
                            pm.memberid = '{0}'",
                           Replace(memberid, "'", "''"))
            dt = dbexec.GetRows(sql)
            msg = "Success"


        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists every vendor flagged vendorflag = 1 for a selection list, named in Thai when a Thai
    ''' name exists, otherwise in English. The list is sorted by that chosen display name. No
    ''' placeholder row is added, unlike GetVendorFilter.
    ''' </summary>
    Public Function GetVendor() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                            vdid,
                            nvl(vdnameth, vdnameeng) AS vendorname
                        FROM
                            lib_acqvendor
                        WHERE
                            vendorflag = 1
                        ORDER BY
                            vendorname"

            dt = dbexec.GetRows(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Builds the vendor filter list from the vendors actually used by records with acqrecstatusid
    ''' = 1, not from the whole vendor table.
    ''' </summary>
    Public Function GetVendorFilter() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            ' The IS NOT NULL test on vd.vdid drops records whose vdid matches no vendor, so the
            ' LEFT JOIN acts like an inner join. GROUP BY collapses the many records per vendor to
            ' one row. A vendor whose vendorflag is not 1 still appears, but its vendorname is set
            ' to the empty literal. The CASE is repeated in GROUP BY because the grouped output
            ' must match the selected expression.
            sql = "SELECT                                                        
                            rec.vdid,
                            (
                                CASE
                                    WHEN vd.vendorflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS vendorname
                        FROM
                            lib_acqrecord       rec                            
                            LEFT JOIN lib_acqvendor       vd ON rec.vdid = vd.vdid                         
                        WHERE
                            rec.acqrecstatusid = 1
                            AND vd.vdid IS NOT NULL
                        GROUP BY  rec.vdid,
                            (
                                CASE
                                    WHEN vd.vendorflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) "

            dt = dbexec.GetRows(sql)

            ' The placeholder row is inserted after the query, so it is always at index 0 no
            ' matter how the database orders the grouped rows. It is only added if GetRows
            ' succeeded.
            Dim dr As DataRow = dt.NewRow()
            dr("vdid") = "-1"
            dr("vendorname") = "<-All Vendor->"
            dt.Rows.InsertAt(dr, 0)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Same as GetVendor but selects rows with publisherflag = 1, under the column alias
    ''' publishername. The same vendor row can appear in both lists when both flags are set.
    ''' </summary>
    Public Function GetPublisher() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                            vdid,
                            nvl(vdnameth, vdnameeng) AS publishername
                        FROM
                            lib_acqvendor
                        WHERE
                            publisherflag = 1
                        ORDER BY
                            publishername"
            dt = dbexec.GetRows(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Builds the publisher filter from rec.publisherid on records with acqrecstatusid = 1,
    ''' mirroring GetVendorFilter. Publishers whose publisherflag is not 1 get the empty name.
    ''' </summary>
    Public Function GetPublisherFilter() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT                            
                            pub.vdid,
                            (
                                CASE
                                    WHEN pub.publisherflag = 1 THEN
                                        nvl(pub.vdnameth, pub.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS publishername
                        FROM
                            lib_acqrecord       rec
                            LEFT JOIN lib_acqvendor       pub ON rec.publisherid = pub.vdid
                        WHERE
                            rec.acqrecstatusid = 1
                            AND pub.vdid  is not null
                        GROUP BY pub.vdid,
                            (
                                CASE
                                    WHEN pub.publisherflag = 1 THEN
                                        nvl(pub.vdnameth, pub.vdnameeng)
                                    ELSE
                                        ''
                                END
                            )"
            dt = dbexec.GetRows(sql)

            ' The column name publishername must match the SQL alias above; a different name would
            ' throw inside the Try and the list would come back without the placeholder.
            Dim dr As DataRow = dt.NewRow()
            dr("vdid") = "-1"
            dr("publishername") = "<-All Publisher->"
            dt.Rows.InsertAt(dr, 0)

            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the whole priority table with a leading "-1" row. The code assumes the table has
    ''' columns named PRIOID and PRIORITY, because SELECT * leaves the column set to the table. If
    ''' either name is missing, the assignment throws and the caught error is recorded.
    ''' </summary>
    Public Function GetPriority() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                        *
                    FROM
                        lib_acqrecprio"
            dt = dbexec.GetRows(sql)
            Dim dr As DataRow = dt.NewRow()
            dr("PRIOID") = "-1"
            dr("PRIORITY") = "<-All Priority->"
            dt.Rows.InsertAt(dr, 0)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists active processes in their orderid sequence for a data-entry selector. The leading "-1"
    ''' row carries a prompt to choose a process, not an "all" option.
    ''' </summary>
    Public Function GetProcessActive() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                            *
                        FROM
                            lib_acqrecprocess
                        WHERE
                            activestatus = 1 
                        ORDER By 
                            orderid ASC"
            dt = dbexec.GetRows(sql)
            Dim dr As DataRow = dt.NewRow()
            dr("PROCESSID") = "-1"
            dr("PROCESSNAME") = "<-Please select Process->"
            dt.Rows.InsertAt(dr, 0)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Runs the same query as GetProcessActive. The only difference is the placeholder text, which
    ''' reads as an "all processes" filter entry. A caller can treat a selected "-1" as "no process
    ''' filter".
    ''' </summary>
    Public Function GetProcessActiveFilter() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                            *
                        FROM
                            lib_acqrecprocess
                        WHERE
                            activestatus = 1 
                        ORDER By 
                            orderid ASC"
            dt = dbexec.GetRows(sql)
            Dim dr As DataRow = dt.NewRow()
            dr("PROCESSID") = "-1"
            dr("PROCESSNAME") = "<-All Process->"
            dt.Rows.InsertAt(dr, 0)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns every record with acqrecstatusid = 1, joined to its lookup tables. All joins are
    ''' LEFT JOINs, so a record is kept even when a referenced budget, unit, vendor, language or
    ''' person is missing; the columns that depend on the missing row come back null. Person names
    ''' are built by string concatenation with ||.
    ''' </summary>
    Public Function LoadAllReCord() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            ' dupData is a comparison key built from the fields listed in rt.DUPCHECKFIELD. Each
            ' field is lowercased and has its spaces removed, and the parts are joined in the
            ' order title, author, ISBN/ISSN. For example, DUPCHECKFIELD '/Title//ISN/' with title
            ' "Data Base" and isbnissn "978 1" gives "database9781". Both branches of the
            ' precatflag test build the same expression, so the key depends only on DUPCHECKFIELD.
            sql = "SELECT
                            rt.acqrectypeid,
                            nvl(rt.rectypenamethai, rt.rectypenameeng) AS typename,
                            rec.acqrecid,
                            rec.completeflag,
                            (
                                CASE
                                    WHEN rt.precatflag = '1' THEN -- Check precate
                                        (case 
                                            WHEN rt.DUPCHECKFIELD IS NOT NULL THEN 
                                                 (case when instr(rt.DUPCHECKFIELD, '/Title/') > 0 then  replace(lower(rec.title), ' ','') else '' end) ||
                                                 (case when instr(rt.DUPCHECKFIELD, '/Author/') > 0 then  replace(lower(rec.author), ' ','') else '' end)||
                                                 (case when instr(rt.DUPCHECKFIELD, '/ISN/') > 0 then  replace(lower(rec.isbnissn), ' ','') else '' end)
                                                ELSE 
                                                    ''
                                                END)
                
                                    ELSE
                                    (case 
                                            WHEN rt.DUPCHECKFIELD IS NOT NULL THEN
                                                   (case when instr(rt.DUPCHECKFIELD, '/Title/') > 0 then  replace(lower(rec.title), ' ','') else '' end) ||
                                                   (case when instr(rt.DUPCHECKFIELD, '/Author/') > 0 then  replace(lower(rec.author), ' ','') else '' end)||
                                                   (case when instr(rt.DUPCHECKFIELD, '/ISN/') > 0 then  replace(lower(rec.isbnissn), ' ','') else '' end)
                                            Else
                                                   ''
                                            end)
                                END
                            ) AS dupData,
                            rec.acqreccode,
                            prio.prioid,
                            prio.priority,
                            rec.createdate,
                            rec.createtime,
                            rec.title,
                            rec.author,
                            rec.isbnissn,
                            lnc.langcode,
                            nvl(lnc.langnameeng,lnc.langnamethai) AS language,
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
                            nvl(unit.UNITNAME, unit.UNITCODE) AS unitname,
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
                            rec.acqrecstatusid = 1"
            dt = dbexec.GetRows(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Reads the single lib_parameter value stored under key AcqStatusProcess, using GetResult,
    ''' which returns a String instead of a table. UpdateProcesState writes the same key, so the two
    ''' methods read and write one shared setting.
    ''' </summary>
    Public Function GetProcessStatus() As String
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As String = ""
        Try
            sql =  "SELECT
                            value
                        FROM
                            lib_parameter
                        WHERE
                            key = 'AcqStatusProcess'"
            dt = dbexec.GetResult(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Overwrites the AcqStatusProcess parameter with State. No row is inserted, so the key must
    ''' already exist for the update to change anything.
    ''' </summary>
    Public Function UpdateProcesState(State As String) As String
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Try
            sql = String.Format("UPDATE lib_parameter
                        SET
                            value = '{0}'
                        WHERE
                            key = 'AcqStatusProcess'", Replace(State, "'", "''"))
            dbexec.Execute(sql)
            ' "Success" only means Execute did not throw. An UPDATE that matches no row also
            ' reaches this line.
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        ' On failure the Catch leaves msg at its initial value, so callers can detect success only
        ' by comparing the result with "Success".
        Return msg
    End Function
    ''' <summary>
    ''' Returns every process, active or not, with no ordering and no placeholder row. This suits an
    ''' editing screen where each row's activestatus and orderid can be changed through
    ''' UpdateProcesActive.
    ''' </summary>
    Public Function GetProcessAll() As DataTable
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Dim dt As New DataTable
        Try
            sql = "SELECT
                            *
                        FROM
                            lib_acqrecprocess"
            dt = dbexec.GetRows(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Sets the active flag and display order of one process. Note the placeholder mapping: {0} is
    ''' ActiveState, {1} is OrderID and {2} is ProcessID, which is not the order of the parameters.
    ''' All three values are written as quoted text, so the database has to convert them to the
    ''' column types.
    ''' </summary>
    Public Function UpdateProcesActive(ProcessID As String, ActiveState As String, OrderID As String) As String
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()
        Try
            sql = String.Format("UPDATE LIB_ACQRECPROCESS
                            SET
                                activestatus = '{0}',
                                ORDERID = '{1}'
                            WHERE
                                PROCESSID = '{2}'", Replace(ActiveState, "'", "''"), Replace(OrderID, "'", "''"), Replace(ProcessID, "'", "''"))
            dbexec.Execute(sql)
            msg = "Success"
        Catch ex As Exception
            _GETError = dbexec.GetError
        End Try
        Return msg
    End Function

    ''' <summary>
    ''' Adds a process with the given name, active flag and order. No PROCESSID is supplied, so the
    ''' id value comes from the database side. The new row appears in GetProcessActive only when
    ''' ActiveState is stored as 1.
    ''' </summary>
    Public Function InsertProces(ProcessName As String, ActiveState As String, OrderID As String) As String
        Dim sql As String = ""
        Dim msg As String = ""
        Dim dbexec As New BelsaVik.Database.DbExecute()

        Try
            sql = String.Format("INSERT INTO LIB_ACQRECPROCESS (
                            processname,
                            activestatus,
                            ORDERID
                        ) VALUES (
                            '{0}',
                            '{1}',
                            '{2}'
                        )", Replace(ProcessName, "'", "''"), Replace(ActiveState, "'", "''"), Replace(OrderID, "'", "''"))
            dbexec.Execute(sql)
            msg = "Success"
        Catch ex As Exception
            ' On failure msg stays at its initial value and the error text is kept in _GETError
            ' for the caller to read.
            _GETError = dbexec.GetError
        End Try

        Return msg
    End Function
End Class
