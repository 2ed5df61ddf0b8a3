' Supports the acquisitions record workflow by reading patron suggestions and their suggesters,
' per-record-type item field and MARC mapping tables, and by changing suggestion and record
' status. It also maps MARC leader codes to a material type, writes item and bib history, deletes
' a bib, keeps the acquisition-to-bib merge table, finds or creates vendors, checks budget unit
' close dates and searches bibs. Most methods create their own DbExecute, swallow exceptions and
' copy its GetError into the shared _GETError field, so callers check _GETError or a Boolean
' result rather than catching. Several methods overwrite the shared StrSQL field, and some return
' SQL text that the caller must execute.
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Circulation
Imports BelsaVik.Library
Imports BelsaVik.MARC
Imports System.Data.Odbc
Imports BelsaVik
Imports System.Text.RegularExpressions

Partial Public Class ACQ_RECORD
    ''' <summary>
    ''' Returns suggestions with the given status, newest first, adding vendor name, language name,
    ''' a built suggester name and location name. Every join is LEFT, so a suggestion with no
    ''' matching vendor, language, user or location still appears with null columns. Exceptions are
    ''' swallowed: the caller gets whatever GetRows last gave, or the new empty table, and the error
    ''' text is left in _GETError.
    ''' </summary>
    Public Function GetWebSuggestion(sgstatus As Integer) As DataTable
        Dim sqlText = ""
        Dim objDBExec As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            ' The suggester name prefers each Thai part over the English one via nvl and joins
            ' prefix and first name with no space: an English-only prefix "Mr.", first name "Ann"
            ' and last name "Lee" give "Mr.Ann Lee". The ORDER BY sorts the concatenated sgdate
            ' and sgtime as text, so newest-first order relies on both columns having a
            ' fixed-width layout.
            sqlText = String.Format("SELECT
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
                        sgt.sgstatus = {0}
                    ORDER BY
                        sgt.sgdate || sgt.sgtime DESC", sgstatus)
            dt = objDBExec.GetRows(sqlText)

        Catch ex As Exception

        Finally
            ' Runs in Finally, so _GETError always reflects this call's DbExecute, whether the
            ' query succeeded or not.
            _GETError = objDBExec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Lists each distinct user who made a status-1 suggestion, with the same built name as
    ''' GetWebSuggestion; suggestions without a user id are left out. Grouping on both the user id
    ''' and the name expression is needed because the name is not an aggregate, and it yields one
    ''' row per user id and name pair.
    ''' </summary>
    Public Function GetSuggestionPerson_Suggestion() As DataTable
        Dim sqlText As String = ""
        Dim strError As String = ""
        Dim objDBExec As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            sqlText = "SELECT
                            sgt.suggestuserid userid,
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
                            ) AS suggestname
                        FROM
                            lib_acqsuggestion   sgt                           
                            LEFT JOIN lib_ptuser          pt ON sgt.suggestuserid = pt.userid
                            LEFT JOIN lib_ptmember        us ON us.memberid = pt.memberid
                            LEFT JOIN lib_prefix          pfu ON us.prefixid = pfu.prefixid
                        WHERE
                            sgt.sgstatus = 1
                            AND sgt.suggestuserid IS NOT NULL
                        GROUP BY
                            sgt.suggestuserid,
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
                              )"

            dt = objDBExec.GetRows(sqlText)

            ' A sentinel row with userid "-1" is inserted at index 0 so it is listed first and
            ' stands for all users. It needs the userid and suggestname columns from the query; if
            ' the table lacks them the assignment throws, the Catch swallows it and the table is
            ' returned without the sentinel.
            Dim rw As DataRow = dt.NewRow()
            rw("userid") = "-1"
            rw("suggestname") = "<-All USER SUGGESTION->"
            dt.Rows.InsertAt(rw, 0)

            strError = "Success"
        Catch ex As Exception

        Finally
            _GETError = objDBExec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the item-field rows (itemid, acqfield, itemfield) for one acquisition record type,
    ''' ordered by itemfield, with the type bound as a parameter. The attribute stops the JIT from
    ''' inlining or optimizing this method.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Function Getitemfields(ByVal TypeID As String) As DataTable
        Dim sqlText As String = ""
        Dim strError As String = ""
        Dim objDBExec As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            sqlText = "SELECT itemid, acqfield, itemfield FROM lib_acqrecitem WHERE acqrectypeid = :TypeID ORDER BY itemfield"

            dt = objDBExec.GetRows(sqlText, New SQLParam(":TypeID", TypeID))
            strError = "Success"
        Catch ex As Exception

        Finally
            _GETError = objDBExec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the MARC mapping rows for one record type, sorted by tag and then subfield, so rows
    ''' for the same tag are adjacent and in subfield order. Errors are swallowed and reported
    ''' through _GETError.
    ''' </summary>
    Public Function GetRECMARC(ByVal TypeID As String) As DataTable
        Dim sqlText As String = ""
        Dim strError As String = ""
        Dim objDBExec As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Try
            sqlText = "select TAGID,SUBFIELD,MERGEFLAG,ACQFIELD,beforesubfield,aftersubfield from LIB_ACQRECMARC where acqrectypeid = :TypeID order by tagid,subfield"

            dt = objDBExec.GetRows(sqlText, New SQLParam(":TypeID", TypeID))
            strError = "Success"
        Catch ex As Exception

        Finally
            _GETError = objDBExec.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Sets one suggestion's status; the status is formatted into the text while sgid is bound.
    ''' True means only that Execute did not throw, because the affected row count is not checked,
    ''' so an unknown sgid still returns True.
    ''' </summary>
    Public Function UpdateSuggestion(sgstatus As Integer, sgid As String) As Boolean
        Dim sqlText As String = ""

        Dim objDBExec As New DbExecute
        Try
            sqlText = String.Format("UPDATE lib_acqsuggestion
                        SET
                            sgstatus = {0}
                        WHERE
                            sgid = :SgID", sgstatus)
            objDBExec.Execute(sqlText, New SQLParam(":SgID", sgid))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds but does not run the insert linking a suggestion to an acquisition record code, so
    ''' the caller must execute the returned text. Single quotes are doubled, so O'Neil is written
    ''' as 'O''Neil'. The Catch returns whatever text was built so far.
    ''' </summary>
    Public Function InsertLIBRECSUGGESION(sgid As String, acqreccode As String) As String

        Dim StrSQL As String = ""
        Try
            StrSQL = String.Format("INSERT INTO LIB_ACQRECSUGGESTION (
                            sgid,
                            acqreccode
                        ) VALUES (
                            '{0}',
                            '{1}'
                        )", Replace(sgid, "'", "''"), Replace(acqreccode, "'", "''"))

            Return StrSQL
        Catch ex As Exception
            Return StrSQL
        End Try
    End Function
    ''' <summary>
    ''' Maps MARC leader position 06 (type of record) and 07 (bibliographic level) to a material
    ''' type. The tests run in order and anything unmatched stays Book. Examples: "a","s" gives
    ''' Magazine, "a","m" gives Book, and "a","" gives Book.
    ''' </summary>
    Public Function getMatType(ByVal leader06 As String, ByVal leader07 As String) As BelsaVik.MatType
        ' Book is the fallback, so an empty or unmatched leader06, or "a" with a leader07 outside
        ' both sets, gives Book.
        Dim result As MatType = MatType.Book
        ' IsMatch looks for the character anywhere in the string, so a longer value is classed by
        ' the first test that any of its characters passes: "ta" gives ManuScript because the [t]
        ' test runs before the [a] tests. A Nothing leader06 makes Regex.IsMatch throw, while a
        ' Nothing leader07 throws only when leader06 contains "a" and reaches those tests.
        If Regex.IsMatch(leader06, "[cdij]", RegexOptions.IgnoreCase) Then
            result = MatType.Record
        ElseIf Regex.IsMatch(leader06, "[ef]", RegexOptions.IgnoreCase) Then
            result = MatType.Map
        ElseIf Regex.IsMatch(leader06, "[gkor]", RegexOptions.IgnoreCase) Then
            result = MatType.VidClip
        ElseIf Regex.IsMatch(leader06, "[m]", RegexOptions.IgnoreCase) Then
            result = MatType.electronicresource
        ElseIf Regex.IsMatch(leader06, "[p]", RegexOptions.IgnoreCase) Then
            result = MatType.[object]
        ElseIf Regex.IsMatch(leader06, "[t]", RegexOptions.IgnoreCase) Then
            result = MatType.ManuScript
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso Regex.IsMatch(leader07, "[acdm]", RegexOptions.IgnoreCase) Then
            result = MatType.Book
        ElseIf Regex.IsMatch(leader06, "[a]", RegexOptions.IgnoreCase) AndAlso Regex.IsMatch(leader07, "[bis]", RegexOptions.IgnoreCase) Then
            result = MatType.Magazine
        End If
        Return result
    End Function

    ''' <summary>
    ''' Asks the external index service to reindex one bib when the ServiceIndexApp parameter is on;
    ''' when it is off nothing is done. The method returns True whenever it does not throw, so a
    ''' failure reaches the caller only as an exception.
    ''' </summary>
    Public Function saveIndex(bibid As String) As Boolean
        Dim useServiceIndexApp As Boolean = BelsaVik.Parameters.getParamBool("ServiceIndexApp")

        If useServiceIndexApp Then
            Dim sUrl As String = BelsaVik.Parameters.getParam("ServiceIndexAppUrl")
            Dim epAddress As New System.ServiceModel.EndpointAddress(sUrl)
            'Check End Point
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(epAddress.ToString)
            ' GetResponse throws a WebException if the endpoint cannot be reached or answers with
            ' an error status, so an unreachable service stops the call here, before any SOAP
            ' client is built.
            Dim response As System.Net.WebResponse = request.GetResponse()
            response.Close()
            request = Nothing
            Dim binding As New System.ServiceModel.BasicHttpBinding
            ' The binding must match the URL scheme, with Transport security for https and none
            ' otherwise, or the client cannot talk to the endpoint.
            If epAddress.Uri.Scheme.ToLower() = "https" Then
                binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
            Else
                binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None
            End If

            Dim client As New IndexApp.ServiceSoapClient(binding, epAddress)
            Try
                client.SpecificUpdate(bibid)
                client.Close()
            Catch
                client.Abort()
                Throw
            End Try
        End If

        Return True
    End Function
    ''' <summary>
    ''' Appends an item history row recording the item, the action code, the current user from
    ''' Member.Users.UserID and the configured location from LibConfig.LocationID. The key is
    ''' computed inside the insert as the largest pkey plus one, and nvl makes it 1 for an empty
    ''' table. Errors are not thrown; they appear in a warning box coded "02.&lt;formId&gt;.1.1"
    ''' followed by the database error.
    ''' </summary>
    Public Sub saveItemHistory(ByVal itemid As String, action As Integer)
        Dim stepId As Integer = 1
        Dim StrError As String
        Dim objdb As New DbExecute
        StrSQL = "insert into lib_itemhistory(pkey, itemid, officerid, catactid, locationid) "
        StrSQL &= "values((select nvl(max(pkey),0)+1 from lib_itemhistory), :ItemID, :Officer, :ActID, :Location)"
        objdb.Execute(StrSQL, New SQLParam(":ItemID", itemid),
                             New SQLParam(":Officer", Member.Users.UserID),
                             New SQLParam(":ActID", action.ToString),
                             New SQLParam(":Location", LibConfig.LocationID)
                             )
        StrError = objdb.GetError
        If StrError <> "" Then
            Dim MSG As String = String.Format("{0}.{1}.{2}.{3}", "02", formId, stepId, "1") + vbCrLf + StrError
            MessageBox.Show(MSG, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    ''' <summary>
    ''' Deletes the bib named by the class's BIBID field. It returns False without deleting when any
    ''' item of that bib has controlstatus 1. Otherwise it runs del_bib, executes the lib_bibindex
    ''' merge built by saveBibHistory with mode 3 and returns saveIndex's result. Any exception is
    ''' swallowed and the function ends with no Return, so it yields False.
    ''' </summary>
    Public Function DelBIB() As Boolean
        Try
            Dim objdb As New BelsaVik.Database.DbExecute

            StrSQL = "select count(bibid) from lib_item where bibid=:BibID and controlstatus=1 "
            ' ExecuteScalar's result is converted to Integer implicitly. This check must run
            ' before del_bib, since nothing here undoes the delete.
            Dim count As Integer = objdb.ExecuteScalar(StrSQL, New BelsaVik.Database.SQLParam(":BibID", BIBID))
            If count > 0 Then
                Return False
            End If
            objdb.executeProcedure("del_bib", New BelsaVik.Database.SQLParam(":BibID", BIBID))
            objdb.Execute(saveBibHistory(BIBID, 3))
            Return saveIndex(BIBID)

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Builds, without running, a MERGE that queues the bib for reindexing, and also stores the
    ''' text in the shared StrSQL field. An existing lib_bibindex row has its index and skip flags
    ''' reset to 0 and indexmode set to 2 whatever the argument, so indexmode is used only when a
    ''' new row is inserted. From DelBIB with mode 3, a new row gets indexmode 3 and an existing one
    ''' gets 2. Single quotes in the bib id are doubled.
    ''' </summary>
    Public Function saveBibHistory(ByVal BIBID As String, indexmode As Integer) As String

        Dim safeBibId As String = Replace(BIBID, "'", "''")
        StrSQL = String.Format("MERGE INTO lib_bibindex
                                                    USING dual ON ( bibid = '{0}' )
                                                    WHEN MATCHED THEN UPDATE
                                                    SET indexapp = 0,
                                                        indexsolr = 0,
                                                        indexz39 = 0,
                                                        skipapp = 0,
                                                        skipsolr = 0,
                                                        skipz39 = 0,
                                                        indexmode = 2
                                                    WHEN NOT MATCHED THEN
                                                    INSERT (
                                                        bibid,
                                                        indexmode )
                                                    VALUES
                                                        ( '{1}',
                                                        '{2}' )", safeBibId, safeBibId, indexmode)

        Return StrSQL
    End Function
    ''' <summary>
    ''' Sets lib_acqrecord.completeflag for one record, with both values bound. True means Execute
    ''' did not throw, so an unknown ACQID still returns True.
    ''' </summary>
    Public Function CompleteStatus(ByVal ACQID As String, ByVal Flag As String) As Boolean
        Dim sqlText As String = ""

        Dim objDBExec As New DbExecute
        Try
            sqlText = "UPDATE lib_acqrecord
                                    SET
                                        completeflag = :Flag
                                    WHERE
                                        acqrecid = :AcqID"
            objDBExec.Execute(sqlText, New SQLParam(":Flag", Flag), New SQLParam(":AcqID", ACQID))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads lib_acqrecmergemaster into a Hashtable mapping acqrecid text to bibid text.
    ''' Hashtable.Add throws on a repeated acqrecid, and the Catch then returns only the rows added
    ''' so far, so the descending order decides which duplicate is kept. _GETError is written only
    ''' in the Catch, so a successful call leaves an earlier message in place.
    ''' </summary>
    Public Function GetMERGEMASTER() As Hashtable
        Dim sqlText As String = ""

        Dim objDBExec As New DbExecute
        Dim inf As New Hashtable
        Dim dt As New DataTable
        Try
            sqlText = "SELECT
                            acqrecid,
                            bibid
                        FROM
                            lib_acqrecmergemaster
                        ORDER BY
                            acqrecid DESC"
            dt = objDBExec.GetRows(sqlText)

            For Each rw As DataRow In dt.Rows
                inf.Add(rw("acqrecid").ToString, rw("bibid").ToString)
            Next

        Catch ex As Exception
            _GETError = objDBExec.GetError
        End Try
        Return inf
    End Function
    ''' <summary>
    ''' Replaces the bib mapped to one acquisition record: it deletes any existing row for ACQRECID,
    ''' inserts the new pair and commits, or rolls back on failure.
    ''' </summary>
    Public Function InsertMergeMaster(ACQRECID As String, BIBID As String) As Boolean
        Dim sqlText As String = ""

        Dim objDBExec As New DbExecute
        Dim ok As Boolean = False
        Try
            ' Returns False when OpenConn fails and also after a rollback; a failed insert is
            ' also reported through the message box.
            If objDBExec.OpenConn(Nothing) Then
                Dim cm As Oracle.ManagedDataAccess.Client.OracleCommand = objDBExec.Conn.CreateCommand
                Dim t As Oracle.ManagedDataAccess.Client.OracleTransaction = objDBExec.Conn.BeginTransaction
                cm.Transaction = t
                Try
                    sqlText = "DELETE
                            FROM
                                LIB_ACQRECMERGEMASTER
                            WHERE
                                ACQRECID = :AcqRecID"
                    objDBExec.Execute(sqlText, New SQLParam(":AcqRecID", ACQRECID))

                    sqlText = "INSERT INTO LIB_ACQRECMERGEMASTER
                                (ACQRECID, BIBID)
                            VALUES
                                (:AcqRecID, :BibID)"
                    cm.CommandText = sqlText
                    ' ODP.NET binds OracleCommand parameters by position unless BindByName is set,
                    ' so these Add calls must stay in the order their placeholders appear in the
                    ' text.
                    cm.Parameters.Add("AcqRecID", ACQRECID)
                    cm.Parameters.Add("BibID", BIBID)
                    cm.ExecuteNonQuery()
                    t.Commit()
                    ok = True
                Catch ex As Exception
                    t.Rollback()
                    ' The warning code is "06.<formId>.102.1" followed by the exception message.
                    Dim MSG As String = String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) + vbCrLf + ex.Message
                    MessageBox.Show(MSG, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    ' CloseConn sits in Finally so the connection is closed after both commit and
                    ' rollback.
                    objDBExec.CloseConn(Nothing)
                End Try
            End If

            Return ok
        Catch ex As Exception
            _GETError = objDBExec.GetError
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Escapes text for a LIKE-style filter by wrapping [, ] and % in brackets so each is read as a
    ''' literal. The replacements run only when the value holds at least one character of the
    ''' punctuation class; all three escaped characters are in that class, so a value that skips the
    ''' replacements has none of them.
    ''' </summary>
    Public Function RepleceForFilter(value As String) As String
        Try
            If Regex.IsMatch(value, "[`~!@#\$%\^&\*\(\)_\-\+=\{\}\[\]\\\|:;""'<>,\.\?/]") Then
                ' The "/" markers are needed because replacing "[" with "[[]" first would leave a
                ' "]" that the "]" replacement would then rewrite. Traced: "a[b]%" becomes
                ' "a/[b/]%", then "a[[]b[]]%", then "a[[]b[]][%]".
                value = value.Replace("[", "/[").Replace("]", "/]")
                value = value.Replace("/[", "[[]").Replace("/]", "[]]")
                value = value.Replace("%", "[%]")
            End If

            ' A Nothing value makes Regex.IsMatch throw; the Catch swallows it and the function
            ' returns Nothing.
            Return value
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Returns the id of the vendor whose vdnameth matches, creating a vendor when none exists. The
    ''' lookup keeps only vendorflag = 1 rows and uses LIKE with no added wildcards, so it matches
    ''' the whole name, though a % or _ inside the name still acts as a wildcard. Any exception,
    ''' including one from a Nothing name, makes it return "".
    ''' </summary>
    Public Function GetVendorByvdname(vdnameth As String) As String
        Try
            Dim sqlText As String = ""
            Dim strError As String = ""
            Dim result As String = ""
            Dim objDBExec As New BelsaVik.Database.DbExecute
            Dim dt As New DataTable

            Dim vd = vdnameth.Replace("'", "''")

            sqlText = String.Format("SELECT
                            vdid,
                            vdnameth,
                            vendorflag,
                            publisherflag
                        FROM
                            lib_acqvendor
                        WHERE
                            vendorflag = 1
                            AND vdnameth like '{0}'", vd)

            result = objDBExec.GetResult(sqlText)
            If result <> "" Then
                Return result
            End If

            ' The new id is the current largest vdid plus one. With a largest id of 41, the vendor
            ' is inserted as 42 with vendorflag 1 and 42 is returned.
            sqlText = "Select max(VDID) + 1 As vdid from lib_acqvendor"
            result = objDBExec.GetResult(sqlText)
            sqlText = String.Format("INSERT INTO lib_acqvendor (
                                    vdid,
                                    vdnameth,
                                    vendorflag
                                ) VALUES (
                                    {0},
                                    '{1}',
                                    1   
                                )", result, vd)
            objDBExec.Execute(sqlText)
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the number of listed units whose budget closes at or after the given
    ''' stamp equals count. unitid is a comma list that may carry quotes, such as "'3', '7',". Each
    ''' part is trimmed of spaces and single quotes, empty parts are skipped, and the rest are bound
    ''' as :UnitID0, :UnitID1 and so on. With both budgets still open and count 2, the result is
    ''' True.
    ''' </summary>
    Public Function GetExpiredate(unitid As String, DateTime As String, count As Integer) As Boolean
        Dim Db As New DbExecute
        Dim result As New DataTable
        Dim str_result As String = ""


        Try
            Dim unitParams As New System.Collections.Generic.List(Of SQLParam)
            Dim unitNames As New System.Collections.Generic.List(Of String)
            For Each part As String In unitid.Split(","c)
                Dim value As String = part.Trim().Trim("'"c)
                If value = "" Then Continue For
                Dim paramName As String = ":UnitID" & unitNames.Count.ToString()
                unitNames.Add(paramName)
                unitParams.Add(New SQLParam(paramName, value))
            Next
            unitParams.Add(New SQLParam(":ExpireDate", DateTime))

            ' The close date and time are concatenated and compared as text with :ExpireDate, so
            ' the DateTime argument must use the same layout for the comparison to order
            ' correctly.
            StrSQL = String.Format("SELECT
                           count( ru.unitid) as unitid
                            --ru.unitcode,
                            --ru.unitname,
                            --(rb.closedate||rb.closetime) as expiredate
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                        where 
                            ru.unitid in ({0})
                            --and rb.status = 1 and ru.unitstatus = 1
                           and  (rb.closedate||rb.closetime >= :ExpireDate)", String.Join(",", unitNames.ToArray()))
            str_result = Db.GetResult(StrSQL, unitParams.ToArray())

            ' If GetResult gives an empty or non-numeric value, CInt throws and the Catch returns
            ' False.
            If count = CInt(str_result) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        Finally
            _GETError = Db.GetError
        End Try
    End Function
    ''' <summary>
    ''' Returns the items of one bib with their location, collection, status and item class names,
    ''' ordered by itemid. If GetRows throws, the new empty table is returned.
    ''' </summary>
    Public Function ItemByBIBID(BibID As String) As DataTable
        Dim Db As New DbExecute
        Dim result As New DataTable
        Dim Items As New DataTable
        Try
            ' DISTINCT applies to the whole selected row, not just itemid. It collapses the
            ' duplicate rows the lib_itemlabel join can add, since that join contributes no
            ' columns.
            StrSQL = "SELECT
                        DISTINCT(i.itemid)    itemid,
                        i.callno              callno,
                        i.barcode             barcode,
                        i.unit                unit,
                        i.copy                copy,
                        ic.itemclassname      itemclassname,
                        lc.locationinitial    locationinitial,
                        lc.locationnamethai   locationname,
                        cl.collectionname     collectionname,
                        ist.itemstatusname    itemstatusname


                    FROM
                        lib_item            i 
                        LEFT JOIN lib_location        lc ON i.locationid = lc.locationid
                        LEFT JOIN lib_collection      cl ON i.collectionid = cl.collectionid
                        LEFT JOIN lib_itemlabel       il ON i.itemid = il.itemid
                        LEFT JOIN lib_itemstatus      ist ON i.itemstatusid = ist.itemstatusid
                        LEFT JOIN lib_itemclass       ic ON i.itemclassid = ic.itemclassid
                    WHERE 
                        BibID = :BibID
                    ORDER BY
                        i.itemid ASC"
            Items = Db.GetRows(StrSQL, New SQLParam(":BibID", BibID))
            Return Items
        Catch ex As Exception
            Return Items
        Finally
            _GETError = Db.GetError
        End Try
    End Function
    ''' <summary>
    ''' Links an acquisition record to a bib and an item in LIB_ACQRECPRECATE. True means Execute
    ''' did not throw, and _GETError is set only when it does.
    ''' </summary>
    Public Function InsertRECPRECATE(acqrecid As String, bibid As String, itemid As String) As Boolean
        Dim sqlText As String = ""
        Dim objDBExec As New BelsaVik.Database.DbExecute
        Try

            sqlText = "INSERT INTO LIB_ACQRECPRECATE (
                            acqrecid,
                            bibid,
                            itemid
                        ) VALUES (
                            :AcqRecID,
                            :BibID,
                            :ItemID
                        )"
            objDBExec.Execute(sqlText, New SQLParam(":AcqRecID", acqrecid),
                                      New SQLParam(":BibID", bibid),
                                      New SQLParam(":ItemID", itemid))
            Return True
        Catch ex As Exception
            _GETError = objDBExec.GetError
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Searches bibs by title, author or ISN for Keys 1, 2 or 3 and returns bibid, title, author
    ''' and isn. The REPEAT_ helper's output is placed inside IN (...), so it must be a
    ''' comma-separated id list. Any other Keys value leaves the list empty, and the result is an
    ''' empty table.
    ''' </summary>
    Public Function GetDbRecord(Keys As Integer, keyword As String, location As String) As DataTable
        Dim Db As New DbExecute
        Dim result As New DataTable
        Dim Key As Boolean = False
        Try
            Dim Words As String = ""
            Select Case Keys
                Case 1
                    Words = REPEAT_NAME(keyword, "", 1)
                Case 2
                    Words = REPEAT_AUTHOR(keyword, "", 1)
                Case 3
                    Words = REPEAT_ISN(keyword, "", 1)
            End Select

            ' Unless location is "-1", the id list is narrowed to bibs that have items at that
            ' location. LISTAGG gathers each bib's item ids into one comma string, and convertlist
            ' rebuilds the list from those rows.
            If location <> "-1" Then
                StrSQL = String.Format("SELECT
                            bibid,
                            LISTAGG(itemid, ',') WITHIN GROUP(
                                ORDER BY
                                    bibid
                            ) AS itemid
                        FROM
                            lib_item
                        WHERE
                            bibid IN ({0})
                            AND locationid = :LocationID
                        GROUP BY
                            bibid", Words)
                Dim dtBIB As DataTable = Db.GetRows(StrSQL, New SQLParam(":LocationID", location))
                Words = convertlist(dtBIB)
            End If

            ' The final query is skipped on an empty list, which returns an empty table. Because
            ' lib_bibisbn is left-joined, a bib with two ISBNs yields two rows and a bib with none
            ' yields one row with a null isn.
            If Words.Length <> 0 Then
                StrSQL = String.Format("SELECT
                        bf.bibid,
                        title,
                        author,
                        normalisbnissn AS isn
                    FROM
                        lib_bibinfo   bf
                        LEFT JOIN lib_bibisbn   bi ON bf.bibid = bi.bibid
                    WHERE
                        bf.bibid IN ({0})", Words)
                result = Db.GetRows(StrSQL)
            End If
            Return result
        Catch ex As Exception
            Return result
        Finally
            _GETError = Db.GetError
        End Try
    End Function
End Class
