' Searches and reads acquisition records and web suggestions, and runs a few lookups against the
' link table between them. Every public method creates its own DbExecute, builds SQL text into the
' shared StrSQL field, runs it with GetRows or GetResult, and returns a DataTable, Boolean or
' String. Text values are embedded with single quotes doubled, and numeric values go through
' ToSqlNumber or ToSqlNumberList first. Those helpers throw on bad input, and the calling method's
' Catch turns that into an empty table, False or an empty string. The search methods also leave
' the normalised keyword in the shared _Title, _Author or _ISN field, and most methods copy
' Db.GetError into _GETError.
Imports BelsaVik
Imports BelsaVik.Database
Partial Public Class ACQ_RECORD

#Region " Member variables: "
#End Region

    ''' <summary>
    ''' Parses with NumberStyles.Number under the invariant culture, so surrounding spaces, a sign,
    ''' thousands separators and a '.' decimal point are accepted. It then writes the value back out
    ''' without separators. For example, " 1,234.50 " becomes "1234.50", because Decimal keeps its
    ''' scale. Nothing or any text that does not parse throws ArgumentException, so only digits, a
    ''' sign and a point can reach the SQL.
    ''' </summary>
    Private Shared Function ToSqlNumber(value As String) As String
        Dim number As Decimal
        If value Is Nothing OrElse Not Decimal.TryParse(value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New System.ArgumentException("Value is not a number.")
        End If
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Splits on commas and normalises each item with ToSqlNumber, so "3, 7,12" becomes "3,7,12".
    ''' An empty item, as in "3,,7", a trailing comma or an empty string, fails to parse and throws,
    ''' just like Nothing.
    ''' </summary>
    Private Shared Function ToSqlNumberList(values As String) As String
        If values Is Nothing Then
            Throw New System.ArgumentException("Value is not a number list.")
        End If
        Dim items As String() = values.Split(","c)
        For i As Integer = 0 To items.Length - 1
            items(i) = ToSqlNumber(items(i))
        Next
        Return String.Join(",", items)
    End Function

    ''' <summary>
    ''' Keys picks the one column searched: 1 is title, 2 is author and 3 is ISBN. The result is
    ''' limited to status 1 and, unless location is "-1", to one location id. On any exception it
    ''' returns the table as it stood, normally the empty one created below, and _GETError holds
    ''' whatever DbExecute reported.
    ''' </summary>
    Public Function GetAcqRecord(Keys As Integer, keyword As String, location As String) As DataTable
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        ' cks records whether a keyword condition has already been written, so the next one gets
        ' an " and " prefix. Since the Keys branches are exclusive, at most one condition is
        ' added.
        Dim cks As Boolean = False
        Dim params As New ArrayList
        Try
            StrSQL = "SELECT
                                title,
                                author,
                                isbnissn,
                                acqreccode
                            FROM
                                lib_acqrecord
                            WHERE "
            If (Keys = 1) Then
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                ' The keyword and the column are normalised the same way, with spaces removed and
                ' text lowercased, so the match ignores spacing and case. For example, "Data Base"
                ' becomes "database" and matches a title "Database Systems". Quotes are doubled,
                ' so "O'Brien" becomes "o''brien" inside the literal.
                _Title = Replace(keyword, " ", "")
                _Title = _Title.Replace("'", "''")
                _Title = _Title.ToLower
                StrSQL += String.Format("replace(lower(title), ' ', '') LIKE '%{0}%' ", _Title)
            End If
            If (Keys = 2) Then
                ' The steps run in a different order than in the title branch, but removing spaces
                ' and doubling quotes do not affect each other, so the result is the same.
                _Author = keyword.Replace("'", "''")
                _Author = _Author.Replace(" ", "")
                _Author = _Author.ToLower
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                StrSQL += String.Format(" replace(lower(author), ' ', '') LIKE '%{0}%' ", _Author)
            End If
            If (Keys = 3) Then
                ' The ISBN keyword has its spaces removed, is lowercased and has its quotes doubled.
                ' It is compared with the stored value after that value has its spaces removed and is lowercased.
                _ISN = LCase(Replace(Replace(keyword, " ", ""), "'", "''"))
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                StrSQL += String.Format(" replace(lower(isbnissn), ' ', '') LIKE '%{0}%'", _ISN)
            End If
            ' This status condition is appended whatever Keys is, so only records with
            ' acqrecstatusid 1 are ever returned.
            StrSQL += " AND acqrecstatusid = 1"
            ' "-1" means any location. Any other value, including Nothing (which VB compares as an
            ' empty string), must parse as a number. Otherwise ToSqlNumber throws and the Catch
            ' returns the empty table.
            If (Not location = "-1") Then
                StrSQL += String.Format(" AND locationid = {0}", ToSqlNumber(location))
            End If
            dt = Db.GetRows(StrSQL)
            Return dt
        Catch ex As Exception
            Return dt
        Finally
            ' Finally runs on both the success path and the exception path, so callers can read
            ' _GETError after each call to see the database error.
            _GETError = Db.GetError
        End Try
    End Function
    ''' <summary>
    ''' Mirrors GetAcqRecord over lib_acqsuggestion, using the sg-prefixed columns and SGSTATUS = 1
    ''' in place of the record status. It returns sgid so the caller can load a suggestion with
    ''' GetCurrentRecordSuggestion.
    ''' </summary>
    Public Function GetWebRecord(Keys As Integer, keyword As String, location As String) As DataTable
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim cks As Boolean = False
        Dim params As New ArrayList
        Try
            StrSQL = "SELECT
                            sgid,
                            sgtitle,
                            sgauthor,
                            sgisbn
                        FROM
                            lib_acqsuggestion
                        WHERE "
            If (Keys = 1) Then
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                _Title = Replace(keyword, " ", "")
                _Title = _Title.Replace("'", "''")
                _Title = _Title.ToLower
                ' The same space-free, lowercase substring match as in GetAcqRecord, applied to
                ' the suggestion title.
                StrSQL += String.Format("replace(lower(sgtitle), ' ', '') LIKE '%{0}%' ", _Title)
            End If
            If (Keys = 2) Then
                _Author = keyword.Replace("'", "''")
                _Author = _Author.Replace(" ", "")
                _Author = _Author.ToLower
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                StrSQL += String.Format(" replace(lower(sgauthor), ' ', '') LIKE '%{0}%' ", _Author)
            End If
            If (Keys = 3) Then
                _ISN = LCase(Replace(Replace(keyword, " ", ""), "'", "''"))
                If (cks) Then
                    StrSQL += " and "
                Else
                    cks = True
                End If
                StrSQL += String.Format(" replace(lower(sgisbn), ' ', '') LIKE '%{0}%'", _ISN)
            End If
            StrSQL += " AND SGSTATUS = 1"
            If (Not location = "-1") Then
                StrSQL += String.Format(" AND LOCATIONID = {0}", ToSqlNumber(location))
            End If
            dt = Db.GetRows(StrSQL)
            Return dt
        Catch ex As Exception
            Return dt
        Finally
            _GETError = Db.GetError
        End Try
    End Function

    ''' <summary>
    ''' Loads one status-1 record by its code, joined to every lookup table. Because all joins are
    ''' LEFT JOINs, a missing budget, vendor, officer and so on yields null columns instead of
    ''' dropping the record. Display names mostly prefer the Thai column and fall back to English
    ''' through nvl, while language prefers English.
    ''' </summary>
    Public Function GetCurrentRecordData(acqreccode As String) As DataTable
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim cks As Boolean = False
        Dim params As New ArrayList
        Try
            ' dupData concatenates the normalised title, author and ISBN, but only those whose
            ' marker ('/Title/', '/Author/', '/ISN/') appears in the type's DUPCHECKFIELD. For
            ' example, '/Title//ISN/' with title "Big Data" and ISBN "978 1" gives "bigdata9781".
            ' Both precatflag branches build the same expression, and a null DUPCHECKFIELD gives
            ' ''. Publisher, vendor and suggester names come out as '' unless their flag is 1 or a
            ' first name exists.
            StrSQL = String.Format("SELECT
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
                            rec.acqrecstatusid = 1
                            AND acqreccode = '{0}'", Replace(acqreccode, "'", "''"))
            ' The code is quoted with its quotes doubled, so an unknown code simply yields an
            ' empty table.
            dt = Db.GetRows(StrSQL)
            Return dt
        Catch ex As Exception
            Return dt
        Finally
            _GETError = Db.GetError
        End Try
    End Function

    ''' <summary>
    ''' Loads one suggestion with its publisher, language, suggester and location names. sgid must
    ''' be numeric: otherwise ToSqlNumber throws and the empty table is returned.
    ''' </summary>
    Public Function GetCurrentRecordSuggestion(sgid As String) As DataTable
        Dim Db As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim cks As Boolean = False
        Dim params As New ArrayList
        Try
            StrSQL = String.Format("SELECT
                        sgt.sgid              sgid,
                        sgt.sgtitle           sgtitle,
                        sgt.sgauthor          sgauthor,
                        sgt.sgisbn            sgisbn,
                        sgt.sgyear            sgyear,
                        sgt.sgedition         sgedition,
                        sgt.sgpublisher       sgpublisher,
                        pub.vdnameth          vdnameth,
                        sgt.sgprice           sgprice,
                        sgt.sgquantity        sgquantity,
                        sgt.sgdate            sgdate,
                        sgt.sgtime            sgtime,
                        sgt.langcode          langcode,
                        lnc.langnameeng       langnameeng,
                        sgt.suggestuserid     suggestuserid,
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
                        sgt.mattypeid         mattypeid,
                        sgt.locationid        locationid,
                        lc.locationnamethai   locationnamethai,
                        sgt.unit              unit,
                        sgt.sgreason          sgreason,
                        sgt.sgnetprice        sgnetprice
                    FROM
                        lib_acqsuggestion   sgt
                        LEFT JOIN lib_acqvendor       pub ON sgt.sgpublisher = pub.vdid
                        LEFT JOIN lib_language        lnc ON sgt.langcode = lnc.langcode
                        LEFT JOIN lib_ptuser          pt ON sgt.suggestuserid = pt.userid
                        LEFT JOIN lib_ptmember        us ON pt.memberid = us.memberid
                        LEFT JOIN lib_prefix          pfu ON us.prefixid = pfu.prefixid
                        LEFT JOIN lib_location        lc ON sgt.locationid = lc.locationid
                    WHERE
                        sgt.sgid = {0}", ToSqlNumber(sgid))
            dt = Db.GetRows(StrSQL)
            Return dt
        Catch ex As Exception
            Return dt
        Finally
            _GETError = Db.GetError
        End Try
    End Function

    ''' <summary>
    ''' Returns True when no record type already uses this Thai name, meaning the name is free. When
    ''' acqrectypeid is given, that type is excluded from the count, so saving an existing type
    ''' under its own name still returns True. Any failure returns False, which reads the same as a
    ''' duplicate.
    ''' </summary>
    Public Function CheckTypeRepeat(rectypenamethai As String, Optional acqrectypeid As String = "") As Boolean
        Dim Db As New BelsaVik.Database.DbExecute
        Try
            StrSQL = String.Format("SELECT
                            COUNT(acqrectypeid) acqrectype
                        FROM
                            lib_acqrectype
                        WHERE
                            rectypenamethai = '{0}'", Replace(rectypenamethai, "'", "''"))
            ' The empty default stands for a new type, which has no id to exclude.
            If acqrectypeid.Length <> 0 Then
                StrSQL += String.Format(" AND acqrectypeid <> {0}", ToSqlNumber(acqrectypeid))
            End If
            Dim result As String = Db.GetResult(StrSQL)
            ' GetResult returns the count as text, so only the exact string "0" counts as unused.
            If result = "0" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            _GETError = Db.GetError
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when none of the comma-separated suggestion ids is already in
    ''' lib_acqrecsuggestion. A bad list or a database failure returns False. There is no Finally
    ''' here, so _GETError keeps its earlier value.
    ''' </summary>
    Public Function CheckRecSuggestion(sgidlist As String) As Boolean
        Dim Db As New BelsaVik.Database.DbExecute
        Try
            StrSQL = String.Format("SELECT
                            COUNT(sgid) AS sgid
                        FROM
                            lib_acqrecsuggestion
                        WHERE
                            sgid in ({0})", ToSqlNumberList(sgidlist))
            Dim result As String = Db.GetResult(StrSQL)
            If result = "0" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the sgid text that GetResult yields for the record code in lib_acqrecsuggestion, or
    ''' "" if an exception occurs. Like CheckRecSuggestion, it does not update _GETError.
    ''' </summary>
    Public Function GetSGIDFROMACQREC(acqreccode As String) As String
        Dim Db As New BelsaVik.Database.DbExecute
        Dim result As String = ""
        Try
            StrSQL = String.Format("SELECT
                            sgid
                        FROM
                            lib_acqrecsuggestion
                        WHERE
                            acqreccode = '{0}'", Replace(acqreccode, "'", "''"))
            result = Db.GetResult(StrSQL)
            Return result
        Catch ex As Exception
            Return result
        End Try
    End Function
End Class
