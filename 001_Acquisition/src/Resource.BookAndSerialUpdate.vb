' Saves edits to an acquisition record for a book or a serial, using one Oracle transaction per
' call. It updates the lib_acqbib title row and its lib_acqitem copy rows, and for serials also
' the lib_acqsrlregister row. Caller values are bound through TextParam and NumberParam, which
' name parameters :p0, :p1 and so on in the order they are added, so every statement clears the
' command's parameters before it is built. Update_Book edits either one item or all process-2
' items of the title, then deletes or inserts items until their count matches the new quantity,
' passing the same command to objItem. Index work on objItem runs only after commit. Any exception
' rolls the transaction back, shows a message box and returns False.
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Partial Public Class Resource

    ''' <summary>
    ''' Adds a Varchar2 parameter and returns its placeholder name; Nothing is bound as DBNull, so
    ''' the column becomes NULL, while any other string is bound as given.
    ''' </summary>
    Private Function TextParam(ByVal cmd As OracleCommand, ByVal value As String) As String
        ' The name comes from the current parameter count, so on a cleared command the first call
        ' yields :p0 and the next :p1. ODP.NET binds by position unless BindByName is set, and the
        ' helpers are called while the SQL text is built left to right, so parameters are added in
        ' the order their placeholders appear.
        Dim name As String = ":p" & cmd.Parameters.Count
        cmd.Parameters.Add(name, OracleDbType.Varchar2).Value = If(value Is Nothing, CObj(DBNull.Value), CObj(value))
        Return name
    End Function

    ''' <summary>
    ''' Binds a Decimal parameter; the text null in any letter case, ignoring surrounding spaces,
    ''' becomes DBNull.
    ''' </summary>
    Private Function NumberParam(ByVal cmd As OracleCommand, ByVal value As String) As String
        Dim name As String = ":p" & cmd.Parameters.Count
        If String.Compare(Trim(value), "null", True) = 0 Then
            cmd.Parameters.Add(name, OracleDbType.Decimal).Value = DBNull.Value
        Else
            ' Parsing uses NumberStyles.Float with the invariant culture, so "12.50" gives 12.5
            ' and "1e3" gives 1000 on any machine culture; text that does not parse, including an
            ' empty string, throws and so rolls back the caller's transaction.
            cmd.Parameters.Add(name, OracleDbType.Decimal).Value = Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture)
        End If
        Return name
    End Function

    ''' <summary>
    ''' curQTY is the item count the caller expects to exist; when ACQITEMID is empty it is compared
    ''' with _book.QUANTITY to decide whether items are deleted, inserted or only rewritten. Returns
    ''' True once the commit succeeds.
    ''' </summary>
    Public Function Update_Book(ByVal _book As AcqResourceType.Book, ByVal ACQBIBID As String, ByVal ACQITEMID As String, ByVal curQTY As Integer) As Boolean
        '================================================================================
        'Start Transaction
        '================================================================================
        Dim ret As Boolean = False
        Dim IndexAdd As Boolean = False

        ' Server timestamps are read once, before the loop, so every item added below receives the
        ' same date strings.
        Dim strDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1")
        Dim strDate2 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd")
        ' Splitting on the space puts the date part in arrDate(0) and the time part in arrDate(1);
        ' both are passed to addItem.
        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim bCheckNum As Boolean = False
        Dim ckIndexRemove As Boolean = False
        Dim result As Integer = -1
        Dim dt_Item As New DataTable

        ' These rows are fetched before the transaction starts, so they describe the items as they
        ' stood before this call. The delete loop takes its acqitemid values from them in their
        ' returned order, and the equal-quantity branch writes one history row per row.
        dt_Item = QueryAcqItemIDFromAcqBibID("2", ACQBIBID, ACQITEMID, "", "")

        Dim dbExe As New BelsaVik.Database.DbExecute
        Dim conn As New OracleConnection
        Dim cmd As OracleCommand
        Dim trans As OracleTransaction
        Dim dr As OracleDataReader
        ' When the connection can't be opened, nothing runs and the function ends without a
        ' Return, yielding the Boolean default False.
        If dbExe.OpenConn(conn) Then
            cmd = conn.CreateCommand
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            Try
                ' An empty ACQITEMID applies the edit to the whole title: its bib fields, all of
                ' its process-2 items and the item count. Otherwise only the single item named is
                ' changed.
                If ACQITEMID = "" Then
                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqbib set"
                    ' Title is always written, but author, ISBN, year and edition are written only
                    ' when non-empty, so blanking one of them leaves the stored value unchanged.
                    strSQL += " title=" & TextParam(cmd, _book.TITLE)

                    If _book.AUTHOR <> "" Then
                        strSQL += ",author=" & TextParam(cmd, _book.AUTHOR)
                    End If

                    If _book.ISBN <> "" Then
                        strSQL += ",isbn=" & TextParam(cmd, _book.ISBN)
                    End If

                    If _book.YEAR <> "" Then
                        strSQL += ",year=" & TextParam(cmd, _book.YEAR)
                    End If

                    If _book.EDITION <> "" Then
                        strSQL += ",edition=" & TextParam(cmd, _book.EDITION)
                    End If

                    strSQL += ",mattypeid=" & _book.MATTYPEID
                    ' Publisher and patron go through NumberParam, so the caller clears them by
                    ' passing the text null.
                    strSQL += ",publisherid=" & NumberParam(cmd, _book.PUBLISHERID)
                    strSQL += ",langcode=" & TextParam(cmd, _book.LANGCODE)
                    strSQL += ",prioid=" & _book.PRIOID
                    strSQL += ",reason=" & TextParam(cmd, _book.REASON)
                    strSQL += ",patronid=" & NumberParam(cmd, _book.PATRONID)
                    ' With all four optional fields present, title through acqbibid bind :p0 to
                    ' :p9. With none present they bind :p0 to :p5, where title is :p0, publisher
                    ' :p1 and the key :p5.
                    strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqitem set"
                    strSQL += " unit=" & TextParam(cmd, _book.UNIT)


                    If _book.UPID <> "" Then
                        strSQL += " ,upid=" & NumberParam(cmd, _book.UPID)
                    End If

                    ' Price, net price and discount fall back to a literal 0, not NULL, when left
                    ' blank.
                    If _book.PRICE <> "" Then
                        strSQL += ",price=" & NumberParam(cmd, _book.PRICE)
                    Else
                        strSQL += ",price=0"
                    End If

                    If _book.NETPRICE <> "" Then
                        strSQL += ",netprice=" & NumberParam(cmd, _book.NETPRICE)
                    Else
                        strSQL += ",netprice=0"
                    End If

                    If _book.DISCOUNT <> "" Then
                        strSQL += ",discount=" & NumberParam(cmd, _book.DISCOUNT)
                    Else
                        strSQL += ",discount=0"
                    End If

                    strSQL += ",patronid=" & NumberParam(cmd, _book.PATRONID)

                    ' The book fair flag and bookshop are set only when ISBOOKFAIR is 1; any other
                    ' value leaves both columns as stored.
                    If _book.ISBOOKFAIR = 1 Then
                        strSQL += " ,isbookfair=1 , bookshop=" & NumberParam(cmd, _book.BOOKSHOP)
                    End If

                    strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)
                    ' Only items with processid 2 are changed, and 2 is also the process value
                    ' given to every item inserted below.
                    strSQL += " and processid=2"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    If curQTY <> _book.QUANTITY Then
                        Dim DelQty As Integer = 0
                        ' Example: curQTY 5 and QUANTITY 3 give DelQty 2, so the loop acts on rows
                        ' 0 and 1 of dt_Item and keeps the rest. If dt_Item has fewer rows than
                        ' DelQty, only the rows present are processed.
                        If curQTY > _book.QUANTITY Then
                            DelQty = curQTY - _book.QUANTITY
                            If dt_Item.Rows.Count > 0 Then
                                For i As Integer = 0 To dt_Item.Rows.Count - 1
                                    If i < DelQty Then
                                        ' The flag is set before delItem is tried, so Remove_Index
                                        ' runs after commit even when delItem returns False for
                                        ' every row.
                                        ckIndexRemove = True
                                        Dim msg As String = ""
                                        ' The lib_acqitem row is deleted and a history entry of
                                        ' type 4 is written only when delItem returns True.
                                        ' Otherwise that item stays, and no later row is taken in
                                        ' its place.
                                        If objItem.delItem(dt_Item.Rows(i)("acqitemid").ToString, msg, cmd, _CREATEDATE, _CREATETIME, result, _book.BIBID) Then
                                            ' Parameters are cleared here because delItem was
                                            ' handed this same command.
                                            cmd.Parameters.Clear()
                                            strSQL = "delete from lib_acqitem "
                                            strSQL += " where acqitemid = " & NumberParam(cmd, dt_Item.Rows(i)("acqitemid").ToString)
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                            cmd.Parameters.Clear()
                                            strSQL = Insert_ResourceHistory(dt_Item.Rows(i)("acqitemid").ToString, 4, "")
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                            End If
                        ElseIf _book.QUANTITY > curQTY Then
                            bCheckNum = True
                            ' Example: curQTY 2 and QUANTITY 5 give three passes, each inserting
                            ' one new item.
                            DelQty = _book.QUANTITY - curQTY

                            For i As Integer = 0 To DelQty - 1
                                cmd.Parameters.Clear()
                                ' Unit, upid and bookshop are added to the column list under the
                                ' same tests used for the values list below. The two lists must
                                ' stay in the same order, or values land in the wrong columns.
                                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid,isbookfair"

                                If _book.UNIT <> "" Then
                                    strSQL += ",unit"
                                End If

                                strSQL += ",origin"

                                If _book.UPID <> "" Then
                                    strSQL += ",upid"
                                End If

                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL += ",bookshop"
                                End If
                                strSQL += ")"

                                strSQL += " values("
                                ' The key comes from the sequence inside the statement, so no
                                ' parameter is used for it.
                                strSQL += "lib_acqitem_seq.nextval"
                                strSQL += "," & NumberParam(cmd, ACQBIBID)

                                If _book.PRICE <> "" Then
                                    strSQL += "," & NumberParam(cmd, _book.PRICE)
                                Else
                                    strSQL += ",0"
                                End If

                                If _book.NETPRICE <> "" Then
                                    strSQL += "," & NumberParam(cmd, _book.NETPRICE)
                                Else
                                    strSQL += ",0"
                                End If

                                If _book.DISCOUNT <> "" Then
                                    strSQL += "," & NumberParam(cmd, _book.DISCOUNT)
                                Else
                                    strSQL += ",0"
                                End If


                                strSQL += "," & _book.LOCATIONID

                                ' These literals fill processid with 2 and acqtypeid with 0,
                                ' following the column order above.
                                strSQL += ",2,0"

                                strSQL += "," & NumberParam(cmd, _book.PATRONID)
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL += ",1"
                                Else
                                    strSQL += ",0"
                                End If

                                If _book.UNIT <> "" Then
                                    strSQL += "," & TextParam(cmd, _book.UNIT)
                                End If

                                strSQL += "," & TextParam(cmd, _book.ORIGIN)
                                If _book.UPID <> "" Then
                                    strSQL += "," & NumberParam(cmd, _book.UPID)
                                End If

                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL += "," & NumberParam(cmd, _book.BOOKSHOP)
                                End If
                                strSQL += ")"
                                ' The new key is returned through :tempid. That parameter is added
                                ' after all the :p parameters, which matches its position at the
                                ' end of the text.
                                strSQL += " returning acqitemid into :tempid"
                                cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue

                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()

                                ' ACQITEMID now holds the new item's key and is reused for
                                ' addItem, the follow-up updates and the history row. After the
                                ' loop it keeps the last key inserted, which does not affect the
                                ' branch already taken.
                                ACQITEMID = cmd.Parameters(":tempid").Value.ToString
                                Dim itemId As String = ""
                                Dim itembarcode As String = ""

                                ' addItem gets the same command and the shared date strings. The
                                ' new acquisition item and the bib row are linked to its result
                                ' only when it returns True.
                                If objItem.addItem(ACQITEMID, _book.BIBID,
                                                  itemId, itembarcode, cmd, IndexAdd,
                                                  strDate, strDate2, arrDate(0), arrDate(1), _book.LANGCODE, _book.NOTE) Then

                                    cmd.Parameters.Clear()
                                    ' The itemId left after addItem is stored on the new
                                    ' acquisition item together with itemstatus 200.
                                    strSQL = "update lib_acqitem set itemid=" & TextParam(cmd, itemId)
                                    strSQL += " ,itemstatus=200"
                                    strSQL += " where acqitemid=" & NumberParam(cmd, ACQITEMID)
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()

                                    cmd.Parameters.Clear()
                                    ' The bib row takes _book.BIBID; the update repeats on each
                                    ' pass with the same value.
                                    strSQL = "update lib_acqbib set bibid=" & TextParam(cmd, _book.BIBID)
                                    strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                End If

                                cmd.Parameters.Clear()
                                ' A history row with the caller's CRTYPEID is written for every
                                ' inserted item, whether or not addItem succeeded.
                                strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                    Else
                        ' With the quantity unchanged, the process-2 items are rewritten with the
                        ' same price rules but without patronid. A CRTYPEID history row is then
                        ' added for each item fetched in dt_Item.
                        cmd.Parameters.Clear()
                        strSQL = "update lib_acqitem set"
                        strSQL += " unit=" & TextParam(cmd, _book.UNIT)


                        If _book.UPID <> "" Then
                            strSQL += " ,upid=" & NumberParam(cmd, _book.UPID)
                        End If

                        If _book.PRICE <> "" Then
                            strSQL += ",price=" & NumberParam(cmd, _book.PRICE)
                        Else
                            strSQL += ",price=0"
                        End If

                        If _book.NETPRICE <> "" Then
                            strSQL += ",netprice=" & NumberParam(cmd, _book.NETPRICE)
                        Else
                            strSQL += ",netprice=0"
                        End If

                        If _book.DISCOUNT <> "" Then
                            strSQL += ",discount=" & NumberParam(cmd, _book.DISCOUNT)
                        Else
                            strSQL += ",discount=0"
                        End If
                        If _book.ISBOOKFAIR = 1 Then
                            strSQL += ",isbookfair=1 , bookshop=" & NumberParam(cmd, _book.BOOKSHOP)
                        End If
                        strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)
                        strSQL += " and processid=2"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        For i As Integer = 0 To dt_Item.Rows.Count - 1
                            cmd.Parameters.Clear()
                            strSQL = Insert_ResourceHistory(dt_Item.Rows(i)("acqitemid").ToString, _book.CRTYPEID, "")
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                        Next
                    End If

                Else
                    ' A single item is edited. The bib row is written exactly as in the branch
                    ' above, then only the lib_acqitem row with this ACQITEMID, whatever its
                    ' process, plus one history row. The quantity is not compared here.
                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqbib set"
                    strSQL += " title=" & TextParam(cmd, _book.TITLE)

                    If _book.AUTHOR <> "" Then
                        strSQL += ",author=" & TextParam(cmd, _book.AUTHOR)
                    End If

                    If _book.ISBN <> "" Then
                        strSQL += ",isbn=" & TextParam(cmd, _book.ISBN)
                    End If

                    If _book.YEAR <> "" Then
                        strSQL += ",year=" & TextParam(cmd, _book.YEAR)
                    End If

                    If _book.EDITION <> "" Then
                        strSQL += ",edition=" & TextParam(cmd, _book.EDITION)
                    End If

                    strSQL += ",mattypeid=" & _book.MATTYPEID
                    strSQL += ",publisherid=" & NumberParam(cmd, _book.PUBLISHERID)
                    strSQL += ",langcode=" & TextParam(cmd, _book.LANGCODE)
                    strSQL += ",prioid=" & _book.PRIOID
                    strSQL += ",reason=" & TextParam(cmd, _book.REASON)
                    strSQL += ",patronid=" & NumberParam(cmd, _book.PATRONID)
                    strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)

                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()


                    cmd.Parameters.Clear()
                    strSQL = "update lib_acqitem set"
                    strSQL += " unit=" & TextParam(cmd, _book.UNIT)


                    If _book.UPID <> "" Then
                        strSQL += " ,upid=" & NumberParam(cmd, _book.UPID)
                    End If

                    If _book.PRICE <> "" Then
                        strSQL += ",price=" & NumberParam(cmd, _book.PRICE)
                    Else
                        strSQL += ",price=0"
                    End If

                    If _book.NETPRICE <> "" Then
                        strSQL += ",netprice=" & NumberParam(cmd, _book.NETPRICE)
                    Else
                        strSQL += ",netprice=0"
                    End If

                    If _book.DISCOUNT <> "" Then
                        strSQL += ",discount=" & NumberParam(cmd, _book.DISCOUNT)
                    Else
                        strSQL += ",discount=0"
                    End If

                    If _book.ISBOOKFAIR = 1 Then
                        ' Here the bookshop parameter follows the same pricing placeholders, so
                        ' its name depends on whether UPID, price, net price and discount were
                        ' bound.
                        strSQL += " ,isbookfair=1  , bookshop=" & NumberParam(cmd, _book.BOOKSHOP)
                    End If

                    ' Keying on acqitemid rather than acqbibid limits the change to one row.
                    strSQL += " where acqitemid=" & NumberParam(cmd, ACQITEMID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    cmd.Parameters.Clear()
                    strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                End If

                ' Everything sent on cmd since BeginTransaction is committed at once, including
                ' the deletions, the inserts and the history rows.
                trans.Commit()
                dbExe.CloseConn(conn)

                ' The index calls come after the commit and outside the transaction. Add_Index
                ' runs when items were inserted, and Remove_Index runs when a removal was
                ' attempted.
                If bCheckNum Then
                    objItem.Add_Index(_book.BIBID)
                End If
                If ckIndexRemove = True Then
                    objItem.Remove_Index(_book.BIBID)
                End If

                Return True
            Catch ex As Exception
                ' Rollback undoes every statement executed on this transaction in the call, so a
                ' failure in a later item leaves the earlier items of the same call unchanged.
                trans.Rollback()
                ' The message joins a fixed prefix, formId and two numbers specific to this method
                ' with dots, then adds the exception text on a new line.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 38, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                dbExe.CloseConn(conn)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Writes a serial's edits in three statements on one transaction: the bib row, every
    ''' lib_acqitem row under ACQBIBID, and the serial register row. Returns True after the commit,
    ''' False after a rollback, and the default False when no connection opens.
    ''' </summary>
    Public Function Update_Serial(ByVal _book As AcqResourceType.Serial, ByVal ACQBIBID As String) As Boolean
        '================================================================================
        'Start Transaction
        '================================================================================
        Dim lastupdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim ret As Boolean = False
        Dim IndexAdd As Boolean = False
        ' Only lastupdate is used by the statements below; these date values are read the same way
        ' as in Update_Book.
        Dim strDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1")
        Dim strDate2 As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd")

        Dim arrDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim bCheckNum As Boolean = False
        Dim ckIndexRemove As Boolean = False
        Dim result As Integer = -1

        Dim dbExe As New BelsaVik.Database.DbExecute
        Dim conn As New OracleConnection
        Dim cmd As OracleCommand
        Dim trans As OracleTransaction
        Dim dr As OracleDataReader
        If dbExe.OpenConn(conn) Then
            cmd = conn.CreateCommand
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            Try
                cmd.Parameters.Clear()
                strSQL = "update lib_acqbib set"
                ' Title is always written, and the ISSN is stored in the isbn column only when
                ' non-empty.
                strSQL += " title=" & TextParam(cmd, _book.TITLE)


                If _book.ISSN <> "" Then
                    strSQL += ",isbn=" & TextParam(cmd, _book.ISSN)
                End If

                ' Publisher and patron accept the text null to clear them; any other value must
                ' parse as a number.
                strSQL += ",publisherid=" & NumberParam(cmd, _book.PUBLISHERID)
                strSQL += ",langcode=" & TextParam(cmd, _book.LANGCODE)
                strSQL += ",prioid=" & _book.PRIOID
                strSQL += ",reason=" & TextParam(cmd, _book.REASON)
                strSQL += ",patronid=" & NumberParam(cmd, _book.PATRONID)
                strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()

                cmd.Parameters.Clear()
                strSQL = "update lib_acqitem set"
                ' Unlike the book update, unit and book fair fields are not touched, and no
                ' processid filter limits the rows. Every item of the title gets the same patron
                ' and prices.
                strSQL += " patronid=" & NumberParam(cmd, _book.PATRONID)

                If _book.UPID <> "" Then
                    strSQL += " ,upid=" & NumberParam(cmd, _book.UPID)
                End If

                ' Blank price, net price and discount are written as literal 0.
                If _book.PRICE <> "" Then
                    strSQL += ",price=" & NumberParam(cmd, _book.PRICE)
                Else
                    strSQL += ",price=0"
                End If

                If _book.NETPRICE <> "" Then
                    strSQL += ",netprice=" & NumberParam(cmd, _book.NETPRICE)
                Else
                    strSQL += ",netprice=0"
                End If

                If _book.DISCOUNT <> "" Then
                    strSQL += ",discount=" & NumberParam(cmd, _book.DISCOUNT)
                Else
                    strSQL += ",discount=0"
                End If

                strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                cmd.Parameters.Clear()
                strSQL = "update lib_acqsrlregister set"
                ' FREQ is bound as text through TextParam, so Nothing clears FREQID.
                strSQL += " FREQID=" & TextParam(cmd, _book.FREQ)
                ' lastupdate is the server date as yyyyMMdd, placed in the SQL text as a quoted
                ' literal; only the frequency and the key are bound.
                strSQL += " ,lastupdate='" & lastupdate & "'"
                strSQL += " where acqbibid=" & NumberParam(cmd, ACQBIBID)

                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()


                ' All three updates are committed together, and an exception in any of them rolls
                ' back the others.
                trans.Commit()
                dbExe.CloseConn(conn)


                Return True
            Catch ex As Exception
                trans.Rollback()
                ' Same message layout as in Update_Book, with this method's own number in the
                ' third position.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 39, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                dbExe.CloseConn(conn)
            End Try
        End If
    End Function

End Class
