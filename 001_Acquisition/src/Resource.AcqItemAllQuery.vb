' Loads every acquisition bibliographic record whose items are in process status 2 into a
' DataTable, then marks each row as complete or incomplete for display. One of two nearly
' identical SQL statements is chosen by the configured culture and stored in the shared strSQL
' member before it runs through a DbExecute instance. Items are grouped per bib together with
' their item, budget, vendor and priority details and counted into a quantity column. After a
' successful read, three display columns are appended and filled row by row from a fixed sequence
' of field checks. A database error yields Nothing, and an exception shows a coded message box
' before also returning Nothing.
Imports System.ServiceModel
Imports BelsaVik.Database
Imports System.Drawing

Partial Public Class Resource

#Region "Medthod"

#Region "For Acquisition"
    ''' <summary>
    ''' Returns the grouped item table with the added Complete, ToolTip and CompleteComment columns,
    ''' or Nothing when the query reports an error or throws.
    ''' </summary>
    Public Function QueryAcqItemAll() As DataTable
        ' Starts as an empty table, but GetRows replaces it before it is used, and it is returned
        ' only on the success path.
        Dim retVal As New DataTable
        ' A new executor per call; its GetError is read right after GetRows to decide between
        ' returning the table and returning Nothing.
        Dim db As New BelsaVik.Database.DbExecute

        Try
            ' Only the exact culture string "en" selects the English query; any other value,
            ' including other English variants, falls through to the Thai query.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString() = "en" Then

                ' In the English query, English name columns are preferred and nvl falls back to
                ' the Thai column when the English one is null, for publisher, process detail and
                ' priority name. Every non-aggregate expression in SELECT is repeated verbatim in
                ' GROUP BY, so a column added to or changed in one list must be changed
                ' identically in the other or the statement will fail. Because price, discount,
                ' vendor, note and similar item columns are grouped, two items of the same bib
                ' that differ in price appear as two rows, each with its own quantity, for example
                ' 3 items at 100 and 2 at 120 give quantities 3 and 2.
                strSQL = "SELECT
                            bib.acqbibid,
                            COUNT(item.acqitemid) AS quantity,
                            item.locationid,
                            item.processid,
                            bib.title
                            || ' / '
                            || bib.author AS itemtitle,
                            bib.title,
                            bib.author,
                            bib.isbn,
                            bib.edition,
                            bib.year,
                            bib.mattypeid,
                            bib.publisherid,
                            bib.systemrequire,
                            bib.mediatype,
                            item.price,
                            item.netprice,
                            item.discount,
                            item.bookshop,
                            item.note,
                            item.upid,
                            ( u.unitnameeng
                              || ' '
                              || b.year ) AS unitname,
                            u.unitcode,
                            uc.amount,
                            uc.balance,
                            uc.balancetemp,
                            b.year AS budgetyear,
                            item.vdid,
                            (
                                CASE
                                    WHEN vd.publisherflag = 1 THEN
                                        nvl(vd.vdnameeng, vd.vdnameth)
                                    ELSE
                                        ''
                                END
                            ) AS publisher,
                            nvl(ps.pcsdetaileng, ps.pcsdetailthai) AS pcsdetailthai,
                            ( mb.fnameeng
                              || ' '
                              || mb.lnameeng ) AS usersuggest,
                            bib.repeatflag,
                            bib.repeatnote,
                            item.unit,
                            nvl(p.prionameeng, p.prioname) AS prioname,
                            bib.langcode,
                            bib.reason,
                            bib.prioid,
                            item.patronid,
                            p.weight,
                            item.acqbibid,
                            MAX(ch.createdate) AS createdate,
                            SUBSTR(MAX(ch.createdate || ch.createtime), 9) AS createtime
                        FROM
                            lib_acqbib             bib
                            LEFT JOIN lib_acqitem            item ON bib.acqbibid = item.acqbibid
                            LEFT JOIN lib_acqunitpolicy      uc ON item.upid = uc.upid
                            LEFT JOIN lib_acqunit            u ON uc.unitid = u.unitid
                            LEFT JOIN lib_acqbudget          b ON uc.budgetid = b.budgetid
                            LEFT JOIN lib_acqvendor          vd ON item.vdid = vd.vdid
                            LEFT JOIN lib_acqprocessstatus   ps ON item.processid = ps.pcsid
                            LEFT JOIN lib_ptmember           mb ON bib.patronid = mb.memberid
                            LEFT JOIN lib_acqprio            p ON bib.prioid = p.prioid
                            LEFT JOIN lib_acqcreatehistory   ch ON item.acqitemid = ch.acqitemid
                        WHERE
                            item.processid = 2
                        GROUP BY
                            bib.acqbibid,
                            item.locationid,
                            item.processid,
                            bib.title
                            || ' / '
                            || bib.author,
                            bib.title,
                            bib.author,
                            bib.isbn,
                            bib.edition,
                            bib.year,
                            bib.mattypeid,
                            bib.publisherid,
                            bib.systemrequire,
                            bib.mediatype,
                            item.price,
                            item.netprice,
                            item.discount,
                            item.bookshop,
                            item.note,
                            item.upid,
                            ( u.unitnameeng
                              || ' '
                              || b.year ),
                            u.unitcode,
                            uc.amount,
                            uc.balance,
                            uc.balancetemp,
                            b.year,
                            item.vdid,
                            (
                                CASE
                                    WHEN vd.publisherflag = 1 THEN
                                        nvl(vd.vdnameeng, vd.vdnameth)
                                    ELSE
                                        ''
                                END
                            ),
                            nvl(ps.pcsdetaileng, ps.pcsdetailthai),
                            ( mb.fnameeng
                              || ' '
                              || mb.lnameeng ),
                            bib.repeatflag,
                            bib.repeatnote,
                            item.unit,
                            nvl(p.prionameeng, p.prioname),
                            bib.langcode,
                            bib.reason,
                            bib.prioid,
                            item.patronid,
                            p.weight,
                            item.acqbibid"

            Else
                ' The Thai query keeps the same column list and aliases, so the row checks below
                ' work for either culture. Here the publisher prefers the Thai vendor name and
                ' falls back to English, while process detail, member name and priority name use
                ' the Thai columns only. SUBSTR(MAX(createdate || createtime), 9) takes everything
                ' from the ninth character of the greatest date-and-time string, which gives the
                ' time part of the latest history entry only when createdate values are eight
                ' characters long. The filter on item.processid in WHERE removes bibs that have no
                ' item row, even though item is joined with LEFT JOIN.
                strSQL = "SELECT
                            bib.acqbibid,
                            COUNT(item.acqitemid) AS quantity,
                            item.locationid,
                            item.processid,
                            bib.title
                            || ' / '
                            || bib.author AS itemtitle,
                            bib.title,
                            bib.author,
                            bib.isbn,
                            bib.edition,
                            bib.year,
                            bib.mattypeid,
                            bib.publisherid,
                            bib.systemrequire,
                            bib.mediatype,
                            item.price,
                            item.netprice,
                            item.discount,
                            item.bookshop,
                            item.note,
                            item.upid,
                            ( u.unitnamethai
                              || ' '
                              || b.year ) AS unitname,
                            u.unitcode,
                            uc.amount,
                            uc.balance,
                            uc.balancetemp,
                            b.year AS budgetyear,
                            item.vdid,
                            (
                                CASE
                                    WHEN vd.publisherflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ) AS publisher,
                            ps.pcsdetailthai,
                            ( mb.fnamethai
                              || ' '
                              || mb.lnamethai ) AS usersuggest,
                            bib.repeatflag,
                            bib.repeatnote,
                            item.unit,
                            p.prioname,
                            bib.langcode,
                            bib.reason,
                            bib.prioid,
                            item.patronid,
                            p.weight,
                            item.acqbibid,
                            MAX(ch.createdate) AS createdate,
                            SUBSTR(MAX(ch.createdate || ch.createtime), 9) AS createtime
                        FROM
                            lib_acqbib             bib
                            LEFT JOIN lib_acqitem            item ON bib.acqbibid = item.acqbibid
                            LEFT JOIN lib_acqunitpolicy      uc ON item.upid = uc.upid
                            LEFT JOIN lib_acqunit            u ON uc.unitid = u.unitid
                            LEFT JOIN lib_acqbudget          b ON uc.budgetid = b.budgetid
                            LEFT JOIN lib_acqvendor          vd ON item.vdid = vd.vdid
                            LEFT JOIN lib_acqprocessstatus   ps ON item.processid = ps.pcsid
                            LEFT JOIN lib_ptmember           mb ON bib.patronid = mb.memberid
                            LEFT JOIN lib_acqprio            p ON bib.prioid = p.prioid
                            LEFT JOIN lib_acqcreatehistory   ch ON item.acqitemid = ch.acqitemid
                        WHERE
                            item.processid = 2
                        GROUP BY
                            bib.acqbibid,
                            item.locationid,
                            item.processid,
                            bib.title
                            || ' / '
                            || bib.author,
                            bib.title,
                            bib.author,
                            bib.isbn,
                            bib.edition,
                            bib.year,
                            bib.mattypeid,
                            bib.publisherid,
                            bib.systemrequire,
                            bib.mediatype,
                            item.price,
                            item.netprice,
                            item.discount,
                            item.bookshop,
                            item.note,
                            item.upid,
                            ( u.unitnamethai
                              || ' '
                              || b.year ),
                            u.unitcode,
                            uc.amount,
                            uc.balance,
                            uc.balancetemp,
                            b.year,
                            item.vdid,
                            (
                                CASE
                                    WHEN vd.publisherflag = 1 THEN
                                        nvl(vd.vdnameth, vd.vdnameeng)
                                    ELSE
                                        ''
                                END
                            ),
                            ps.pcsdetailthai,
                            ( mb.fnamethai
                              || ' '
                              || mb.lnamethai ),
                            bib.repeatflag,
                            bib.repeatnote,
                            item.unit,
                            p.prioname,
                            bib.langcode,
                            bib.reason,
                            bib.prioid,
                            item.patronid,
                            p.weight,
                            item.acqbibid"
            End If


            ' GetRows runs whichever statement was stored in strSQL by the branch above.
            retVal = db.GetRows(strSQL)
            ' An empty error string is the only success signal checked; a non-empty one skips to
            ' Return Nothing without any message.
            If db.GetError = "" Then
                'Adding up new cloumn
                retVal.Columns.Add("Complete", GetType(Bitmap))
                retVal.Columns.Add("ToolTip", GetType(String))
                retVal.Columns.Add("CompleteComment", GetType(String))

                'Checking empty value on each cloumn
                Dim strComme As String = ""
                ' The checks run in a fixed order and stop at the first failure, so each row gets
                ' exactly one comment. For example, a row missing both author and year is reported
                ' only for the missing author.
                With retVal
                    For i As Integer = 0 To retVal.Rows.Count - 1
                        ' Title, author, edition, year and publisher are trimmed before their
                        ' length is tested, so values made only of spaces count as missing.
                        If .Rows(i)("TITLE").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(i)("AUTHOR").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุชื่อผู้แต่ง"
                        ' The ISBN is tested without trimming, so an ISBN made only of spaces
                        ' passes this empty check and goes on to the length test.
                        ElseIf .Rows(i)("ISBN").ToString().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุ ISBN"
                        ElseIf Not .Rows(i)("ISBN").ToString().Length = 0 And Not .Rows(i)("ISBN").ToString().Length = 10 And Not .Rows(i)("ISBN").ToString().Length = 13 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ISBN ผิดพลาด"
                        ElseIf .Rows(i)("EDITION").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(i)("YEAR").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุปีที่พิมพ์"
                        ' PUBLISHER is the CASE alias from the query, which is the empty string
                        ' unless the vendor has publisherflag = 1, so rows with a non-publisher
                        ' vendor are always marked incomplete here.
                        ElseIf .Rows(i)("PUBLISHER").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            strComme = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            strComme = ""
                        End If
                        ' Written after the If block so that every row, complete or not, gets a
                        ' comment value, with the empty string meaning complete.
                        .Rows(i)("CompleteComment") = strComme
                    Next
                End With
                ' Returning inside the success branch means the Return Nothing below is reached
                ' only when GetError was non-empty.
                Return retVal
            End If

            Return Nothing
        Catch ex As Exception
            ' The message box prefixes the exception text with a dotted code built from "06", the
            ' class's formId, 48 and 1. After the message is shown, control falls through to
            ' return Nothing, so callers must handle a Nothing result.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 48, 1) + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Reached only after an exception has been caught and reported.
        Return Nothing
    End Function
#End Region

#End Region


End Class
