' Supplies the acquisition screens with filter and pick lists, per-officer column settings, and
' the MARC and item field mappings for each record type, all read from and written to Oracle
' tables. Every method creates its own DbExecute, builds SQL text by formatting values into it,
' and doubles each single quote in text values. Most filter lists keep only values that at least
' one LIB_ACQRECORD row uses, collapse duplicates with GROUP BY, and put a "-1" row at index 0 as
' the "all" choice. The mapping writers run all their inserts in one OracleTransaction and number
' new rows from the current maximum id plus one. Most readers copy db.GetError into the shared
' _GETError field, so callers read that field after a call to see what went wrong.
Imports BelsaVik
Imports BelsaVik.Database
Imports System.Net.Mail
Imports BelsaVik.Utility
Imports OfficeOpenXml
Imports Oracle.ManagedDataAccess.Client

Partial Public Class ACQ_RECORD

    ''' <summary>
    ''' Saves one officer's LISTCOLUMN value: it updates the row when the officer already has one
    ''' and inserts a new row otherwise. It returns "Success" only when Execute completes without
    ''' throwing; an exception is absorbed and leaves the result as an empty string. In both
    ''' branches _GETError receives db.GetError.
    ''' </summary>
    Public Function SHowColumn(ByVal OfficerID As String, ByVal ListColumn As String) As String
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        ' Doubling quotes keeps a value inside its SQL literal: the text ab'c becomes 'ab''c'.
        Sql = String.Format("Select OFFICERID From LIB_ACQSHOWCOL Where OFFICERID = '{0}'", Replace(OfficerID, "'", "''"))
        dt = db.GetRows(Sql)

        ' A count of one or more takes the update branch, and the UPDATE changes every row with
        ' that OFFICERID.
        If dt.Rows.Count <> 0 Then
            Try
                Sql = "UPDATE LIB_ACQSHOWCOL SET "
                Sql &= String.Format("LISTCOLUMN = '{0}' WHERE OFFICERID = '{1}'", Replace(ListColumn, "'", "''"), Replace(OfficerID, "'", "''"))

                db.Execute(Sql)

                Str = "Success"
            Catch ex As Exception

            Finally
                _GETError = db.GetError
            End Try
            Return Str
        Else
            Try
                Sql = "INSERT INTO LIB_ACQSHOWCOL (OFFICERID, LISTCOLUMN) VALUES "
                Sql &= String.Format("('{0}', '{1}')", Replace(OfficerID, "'", "''"), Replace(ListColumn, "'", "''"))

                db.Execute(Sql)

                Str = "Success"
            Catch ex As Exception

            Finally
                _GETError = db.GetError
            End Try
            Return Str
        End If

    End Function

    ''' <summary>
    ''' Builds the completion-status list in memory without querying the database. The DbExecute is
    ''' created only so that its GetError can be copied in Finally.
    ''' </summary>
    Public Function GetComplete() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            dt.Columns.Add("COMPLETEFLAG", GetType(String))
            dt.Columns.Add("NameFlag", GetType(String))

            Dim dr As DataRow = dt.NewRow
            dr("COMPLETEFLAG") = "-1"
            dr("NameFlag") = "<-All Status->"
            ' InsertAt on the empty table places the sentinel first, and the two Add calls append
            ' after it, giving the order -1, 1, 0.
            dt.Rows.InsertAt(dr, 0)
            dt.Rows.Add("1", "Complete")
            dt.Rows.Add("0", "InComplete")
            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Lists only the budgets that some acquisition record references. The budget name is aliased
    ''' YEAR, and GROUP BY leaves one row per budget id and name.
    ''' </summary>
    Public Function GetBudget() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT
                    rec.budgetid,
                    bud.budgetname year
                FROM
                    lib_acqrecord   rec
                    INNER JOIN lib_acqrecbudget   bud ON rec.budgetid = bud.budgetid
                GROUP BY
                    rec.budgetid,
                    bud.budgetname "
            dt = db.GetRows(Sql)
            ' NewRow needs BUDGETID and YEAR columns in the fetched table. If they are missing,
            ' the assignment throws, the Catch absorbs it, and dt is returned without the sentinel
            ' row.
            Dim dr As DataRow = dt.NewRow
            dr("BUDGETID") = "-1"
            dr("YEAR") = "<-All Budget->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the record types that records actually use, labelled with their Thai name, and adds a
    ''' "-1" sentinel at index 0.
    ''' </summary>
    Public Function GetSetType() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT rec.ACQRECTYPEID,rt.RECTYPENAMETHAI FROM LIB_ACQRECORD rec
                          INNER JOIN LIB_ACQRECTYPE rt
                        ON rec.ACQRECTYPEID= rt.ACQRECTYPEID
                        GROUP BY rec.ACQRECTYPEID,rt.RECTYPENAMETHAI"
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            dr("ACQRECTYPEID") = "-1"
            dr("RECTYPENAMETHAI") = "<-All Type->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists only the statuses that appear on acquisition records, one row per status id and name,
    ''' and adds the "-1" sentinel first.
    ''' </summary>
    Public Function GetAcqStatus() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "Select rec.ACQRECSTATUSID,st.ACQRECSTATUS FROM LIB_ACQRECORD rec
                      INNER Join LIB_ACQRECSTATUS st
                    On rec.ACQRECSTATUSID = st.ACQRECSTATUSID
                    GROUP BY rec.ACQRECSTATUSID, st.ACQRECSTATUS"
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            dr("ACQRECSTATUSID") = "-1"
            dr("ACQRECSTATUS") = "<-All ACQRECSTATUS->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the languages that records use. The label is the English name, or the Thai name when
    ''' the English one is null. Both name columns are grouped because the NVL expression is built
    ''' from them.
    ''' </summary>
    Public Function GetLangcode() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT rec.LANGCODE,nvl(lnc.LANGNAMEENG ,lnc.LANGNAMETHAI) AS LANGNAME FROM LIB_ACQRECORD rec
                          INNER JOIN LIB_LANGUAGE lnc
                        ON rec.LANGCODE = lnc.LANGCODE
                        GROUP BY rec.LANGCODE,lnc.LANGNAMEENG,lnc.LANGNAMETHAI"
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            dr("LANGCODE") = "-1"
            dr("LANGNAME") = "<-All Language->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Inserts MARC subfield mapping rows for the record type with the highest acqrectypeid, all in
    ''' one transaction. Each row of dtmarc becomes one LIB_ACQRECMARC row, and ids count up from
    ''' the current maximum. For example, if the maximum is 41, three rows get 42, 43 and 44.
    ''' </summary>
    Public Function MarcSubfield(dtmarc As DataTable) As String
        Dim sql As String = ""
        Dim str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Dim MarcID As Integer
        Dim MergeFlag As Integer
        Dim TypeiD As String = ""
        With db
            If .OpenConn Then
                Dim Mycmd As OracleCommand = db.Conn.CreateCommand
                Dim Mytran As OracleTransaction = db.Conn.BeginTransaction
                Mycmd.Transaction = Mytran
                Try
                    ' The maximum is read once before any insert, and later ids come from the
                    ' local counter. If reading or converting the maximum throws, numbering starts
                    ' at 1.
                    sql = "select max(MARCID) from lib_acqrecmarc"
                    Try
                        MarcID = CInt(db.GetResult(sql))
                        MarcID += 1
                    Catch ex As Exception
                        MarcID = 1
                    End Try
                    ' TypeiD goes into the SQL without quotes at {5}, so every row is bound to
                    ' whichever type has the highest id when the call runs.
                    sql = "select max(acqrectypeid) from lib_acqrectype"
                    TypeiD = db.GetResult(sql)
                    For Each dr As DataRow In dtmarc.Rows
                        MergeFlag = 0
                        ' Only the exact text "True" gives 1. A Boolean True formats as "True",
                        ' while DBNull, "true" or "1" all give 0.
                        If dr("mergeflag").ToString = "True" Then
                            MergeFlag = 1
                        Else
                            MergeFlag = 0
                        End If
                        ' When any insert fails, the whole transaction is rolled back, so earlier
                        ' rows are undone as well. A warning coded 06.formId.102.1 is then shown
                        ' and the function exits. The outer Finally still closes the connection.
                        Try
                            sql = String.Format("INSERT INTO LIB_ACQRECMARC (
                            marcid,
                            tagid,
                            subfield,
                            mergeflag,
                            acqfield,
                            acqrectypeid,
                            beforesubfield,
                            aftersubfield
                        ) VALUES (
                            {0},
                            '{1}',
                            '{2}',
                            {3},
                            '{4}',
                            {5},
                            '{6}',
                            '{7}'
                        )", MarcID, Replace(dr("TagID").ToString, "'", "''"), Replace(dr("Subfield").ToString, "'", "''"), MergeFlag, Replace(dr("Acqfield").ToString, "'", "''"), TypeiD, Replace(dr("BeforeSubfield").ToString, "'", "''"), Replace(dr("AfterSubfield").ToString, "'", "''"))
                            Mycmd.CommandText = sql
                            Mycmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Mytran.Rollback()
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Function
                        End Try
                        MarcID += 1
                    Next
                    ' Commit is reached only after every row has been inserted. An empty dtmarc
                    ' commits with nothing inserted.
                    Mytran.Commit()
                Catch ex As Exception
                    Mytran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                Finally
                    ' This runs on every path once OpenConn has succeeded, including the Exit
                    ' Function paths. When OpenConn fails, nothing is attempted and no message is
                    ' shown.
                    .CloseConn()
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Replaces the MARC subfield mapping of the given type: it deletes that type's existing rows,
    ''' then inserts one row per dtmarc row. Here the type id is quoted as text rather than taken
    ''' from the highest id.
    ''' </summary>
    Public Function MarcSubfield(dtmarc As DataTable, TypeID As String) As String
        Dim sql As String = ""
        Dim str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable

        Dim MarcID As Integer
        With db
            If .OpenConn Then
                Dim Mycmd As OracleCommand = db.Conn.CreateCommand
                Dim Mytran As OracleTransaction = db.Conn.BeginTransaction
                Mycmd.Transaction = Mytran
                Try
                    sql = "select max(MARCID) from lib_acqrecmarc"
                    Try
                        MarcID = CInt(db.GetResult(sql))
                        MarcID += 1
                    Catch ex As Exception
                        MarcID = 1
                    End Try
                    ' The maximum was read before this delete, so new ids continue above the old
                    ' maximum. For example, if the maximum is 50 and this type's rows 48 to 50 are
                    ' deleted, the new rows start at 51.
                    sql = String.Format("delete from lib_acqrecmarc where ACQRECTYPEID = '{0}'", Replace(TypeID, "'", "''"))
                    db.Execute(sql)

                    For Each dr As DataRow In dtmarc.Rows
                        ' Declaring the flag inside the loop resets it to 0 for each row. The same
                        ' "True" rule as the other overload applies.
                        Dim MergeFlag As Integer = 0
                        If dr("mergeflag").ToString = "True" Then
                            MergeFlag = 1
                        Else
                            MergeFlag = 0
                        End If
                        Try
                            sql = String.Format("INSERT INTO LIB_ACQRECMARC (
                            marcid,
                            tagid,
                            subfield,
                            mergeflag,
                            acqfield,
                            acqrectypeid,
                            beforesubfield,
                            aftersubfield
                        ) VALUES (
                            {0},
                            '{1}',
                            '{2}',
                            {3},
                            '{4}',
                            '{5}',
                            '{6}',
                            '{7}'
                        )", MarcID, Replace(dr("TagID").ToString, "'", "''"), Replace(dr("Subfield").ToString, "'", "''"), MergeFlag, Replace(dr("Acqfield").ToString, "'", "''"), Replace(TypeID, "'", "''"), Replace(dr("BeforeSubfield").ToString, "'", "''"), Replace(dr("AfterSubfield").ToString, "'", "''"))
                            Mycmd.CommandText = sql
                            Mycmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Mytran.Rollback()
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & _
                                ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Function
                        End Try
                        MarcID += 1
                    Next
                    Mytran.Commit()
                Catch ex As Exception
                    Mytran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Function
    ''' <summary>
    ''' Replaces the acquisition-field to item-field mapping of one record type in LIB_ACQRECITEM.
    ''' It follows the same steps as the MarcSubfield overload: read max(ITEMID), delete the type's
    ''' rows, insert one row per dtitem row, then commit, or roll back and warn.
    ''' </summary>
    Public Function MarcItemfield(dtitem As DataTable, TypeID As String) As String
        Dim sql As String = ""
        Dim str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable

        Dim MarcID As Integer
        With db
            If .OpenConn Then
                Dim Mycmd As OracleCommand = db.Conn.CreateCommand
                Dim Mytran As OracleTransaction = db.Conn.BeginTransaction
                Mycmd.Transaction = Mytran
                Try
                    sql = "select max(ITEMID) from lib_acqrecitem"
                    Try
                        MarcID = CInt(db.GetResult(sql))
                        MarcID += 1
                    Catch ex As Exception
                        MarcID = 1
                    End Try
                    sql = String.Format("delete from lib_acqrecitem where ACQRECTYPEID = '{0}'", Replace(TypeID, "'", "''"))
                    db.Execute(sql)

                    ' Each row supplies only acqfield and itemfield. The id counter and the type
                    ' are added by this method, and the id is written as a quoted literal.
                    For Each dr As DataRow In dtitem.Rows

                        Try
                            sql = String.Format("INSERT INTO LIB_ACQRECITEM (
                                    itemid,
                                    acqfield,
                                    itemfield,
                                    acqrectypeid
                                ) VALUES (
                                    '{0}',
                                    '{1}',
                                    '{2}',
                                    '{3}'
                                )", MarcID, Replace(dr("acqfield").ToString, "'", "''"), Replace(dr("itemfield").ToString, "'", "''"), Replace(TypeID, "'", "''"))
                            Mycmd.CommandText = sql
                            Mycmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Mytran.Rollback()
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Function
                        End Try
                        MarcID += 1
                    Next
                    Mytran.Commit()
                Catch ex As Exception
                    Mytran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                Finally
                    .CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Reads back the subfield mapping that MarcSubfield stores for one type, with no sentinel row.
    ''' With no ORDER BY, row order is whatever Oracle returns.
    ''' </summary>
    Public Function GetMarcSubfield(typeid As String) As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = String.Format("SELECT
                            tagid,
                            subfield,
                            mergeflag,
                            acqfield,
                            beforesubfield,
                            aftersubfield
                        FROM
                            lib_acqrecmarc
                        WHERE
                            acqrectypeid = '{0}'", Replace(typeid, "'", "''"))
            dt = db.GetRows(Sql)
            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Reads the item field mapping of one type, including the itemid and acqrectypeid columns that
    ''' MarcItemfield writes.
    ''' </summary>
    Public Function GetItemField(typeid As String) As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = String.Format("SELECT
                            itemid,
                            acqfield,
                            itemfield,
                            acqrectypeid
                        FROM
                            lib_acqrecitem
                        WHERE
                            acqrectypeid = '{0}'", Replace(typeid, "'", "''"))
            dt = db.GetRows(Sql)
            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the officers who created records, shown as prefix, first name, a space, then last
    ''' name, preferring Thai over English for each part. The inner join drops creators missing from
    ''' lib_ptofficer, while the left joins keep officers without a member or prefix row.
    ''' </summary>
    Public Function GetCreateOfficer() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            ' Oracle treats a NULL operand of || as empty, so a missing prefix with first name A
            ' and last name B yields 'A B'. GROUP BY repeats the whole expression because Oracle
            ' requires a selected expression to be grouped.
            Sql = "SELECT
                            rec.createofficer,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS username
                        FROM
                            lib_acqrecord   rec
                            INNER JOIN lib_ptofficer   ofc ON rec.createofficer = ofc.officerid
                            LEFT JOIN lib_ptmember    pm ON ofc.memberid = pm.memberid
                            LEFT JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid
                        GROUP BY
                            rec.createofficer,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) )"
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            dr("CREATEOFFICER") = "-1"
            dr("USERNAME") = "<-All USERNAME->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the users who suggested records that have acqrecstatusid 1 and a non-null USERID. When
    ''' neither Thai nor English first name exists, the CASE gives '', which Oracle stores as NULL,
    ''' so that user appears with a null name.
    ''' </summary>
    Public Function GetSuggestionPersonFilter() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT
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
                            ) AS suggestname
                        FROM
                            lib_acqrecord       rec                            
                            LEFT JOIN lib_ptuser          pt ON rec.userid = pt.userid
                            LEFT JOIN lib_ptmember        us ON us.memberid = pt.memberid
                            LEFT JOIN lib_prefix          pfu ON us.prefixid = pfu.prefixid
                        WHERE
                            rec.acqrecstatusid = 1
                            AND rec.USERID IS NOT NULL
                        GROUP BY
                            rec.USERID,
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
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            ' The sentinel uses the lowercase aliases, and these still resolve because DataRow
            ' column lookup by name ignores case when only one column matches.
            dr("userid") = "-1"
            dr("suggestname") = "<-All USER SUGGESTION->"
            dt.Rows.InsertAt(dr, 0)
            Str = "Success"
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns every record type, not only the used ones, together with its policy columns.
    ''' TYPENAME prefers Thai and falls back to English. The sentinel row fills only the id and
    ''' name, so its other columns stay DBNull.
    ''' </summary>
    Public Function GetTypePolicy() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT ACQRECTYPEID,nvl(RECTYPENAMETHAI,RECTYPENAMEENG)As TYPENAME,CONTINUEFLAG,PRECATFLAG,PRESETLEADER,PRESET008,NECESSARYFIELD,DUPCHECKFIELD,DESCRIPTION,SLASHBUDGETFLAG 
                        FROM LIB_ACQRECTYPE"
            dt = db.GetRows(Sql)
            Str = "Success"
            Dim dr As DataRow = dt.NewRow
            dr("ACQRECTYPEID") = "-1"
            dr("TYPENAME") = "<-Please select RECTYPENAME->"
            dt.Rows.InsertAt(dr, 0)
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the languages flagged with ACQFLAG = 1, whether or not any record uses them, with the
    ''' English name preferred. The "-1" row is added first.
    ''' </summary>
    Public Function GetLanguage() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "select LANGCODE,nvl(LANGNAMEENG,LANGNAMETHAI)AS LANGNAME 
                        from LIB_LANGUAGE 
                        WHERE ACQFLAG = 1"
            dt = db.GetRows(Sql)
            Str = "Success"
            Dim dr As DataRow = dt.NewRow
            dr("LANGCODE") = "-1"
            dr("LANGNAME") = "<-All Language->"
            dt.Rows.InsertAt(dr, 0)
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the part of the highest ACQRECCODE that follows "ACQ" plus year. For example, with
    ''' year "24" and codes ACQ240007 and ACQ240012, MAX picks ACQ240012 and the result is "0012".
    ''' MAX compares text, so suffixes order by number only when they all have the same width.
    ''' </summary>
    Public Function GetACQCode(ByVal year As String) As String
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Try
            ' REPLACE removes every occurrence of "ACQ" plus year, not only the leading one. With
            ' no matching code, MAX is NULL, DBNull.ToString gives "", and the method returns an
            ' empty string.
            Sql = String.Format("select replace(MAX(ACQRECCODE),'ACQ{0}','') from lib_acqrecord where ACQRECCODE like 'ACQ{1}%'", Replace(year, "'", "''"), Replace(year, "'", "''"))

            Dim dt As DataTable = db.GetRows(Sql)
            Str = dt.Rows(0)(0).ToString
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return Str
    End Function

    ''' <summary>
    ''' Lists active locations sorted by display name, and the sentinel is inserted after sorting so
    ''' it stays first. Here _GETError is assigned only when an exception is caught, so a successful
    ''' call leaves the previous value in place.
    ''' </summary>
    Public Function GetLocation() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT locationid,nvl(locationnamethai, locationnameeng) AS locationname
                        FROM lib_location
                        WHERE locationstatus = 1
                        ORDER BY locationname"
            dt = db.GetRows(Sql)

            Dim dr As DataRow = dt.NewRow
            dr("locationid") = "-1"
            dr("locationname") = "<-All Location->"
            dt.Rows.InsertAt(dr, 0)

            Str = "Success"
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Runs the same query and adds the same sentinel as GetLocation. Each call builds a new
    ''' DataTable, so the result is independent of any table GetLocation returned.
    ''' </summary>
    Public Function GetLocation_Suggest() As DataTable
        Dim Sql As String = ""
        Dim Str As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            Sql = "SELECT locationid,nvl(locationnamethai, locationnameeng) AS locationname
                        FROM lib_location
                        WHERE locationstatus = 1
                        ORDER BY locationname"
            dt = db.GetRows(Sql)
            Dim dr As DataRow = dt.NewRow
            dr("locationid") = "-1"
            dr("locationname") = "<-All Location->"
            dt.Rows.InsertAt(dr, 0)
            Str = "Success"
        Catch ex As Exception
            _GETError = db.GetError
        End Try
        Return dt
    End Function
End Class
