' Saves edits to an acquisition media record inside one Oracle transaction, covering the shared
' lib_acqbib row, its lib_acqitem copies and a history row for each touched item. Update_Media
' takes one of two paths. An empty item id edits the whole title and reconciles the copy count
' against curQTY by deleting or inserting items. A given item id edits the title plus only that
' item. Numeric values are checked by ToNumericLiteral before being spliced into SQL, text values
' have single quotes doubled, and search index work on the bib happens only after the commit,
' driven by flags the quantity branches set.
Imports System.Globalization
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.MessageBox
Imports BelsaVik.Common
Imports BelsaVik.Database
Imports BelsaVik.Log
Imports BelsaVik.Object
Imports BelsaVik.Validation

Partial Public Class Resource

    ''' <summary>
    ''' Returns True after a commit and False after a rolled-back error; when the connection cannot
    ''' be opened, nothing runs and the function keeps the Boolean default of False. curQTY is the
    ''' copy count before the edit and is compared with _book.QUANTITY to decide how many items to
    ''' add or remove.
    ''' </summary>
    Public Function Update_Media(ByVal _book As AcqResourceType.Media, ByVal ACQBIBID As String, ByVal ACQITEMID As String, ByVal curQTY As Integer) As Boolean
        Dim isAuthError As Boolean = False
        ' The three server clock readings are taken once, so every item added in the loop below
        ' shares the same timestamps.
        Dim currentDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1")
        Dim dateProcess As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd")
        ' Splitting on the space puts the date part in element 0 and the time part in element 1,
        ' which are passed separately to addItem.
        Dim dateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim brIndex As Boolean = False
        Dim briRemoveIndex As Boolean = False
        Dim reqIdx As Integer = -1
        Dim tmpACQITEMID As New DataTable
        ' Item rows for the bib are fetched before the transaction opens; the decrease and
        ' equal-quantity branches walk this snapshot, not rows inserted later in this call.
        tmpACQITEMID = QueryAcqItemIDFromAcqBibID("2", ACQBIBID, ACQITEMID, "", "")
        Dim db As New DbExecute
        Dim conn As New OracleConnection
        Dim cmd As OracleCommand
        Dim tran As OracleTransaction
        Dim dr As OracleDataReader
        ' All statements share cmd and its transaction, and delItem and addItem also receive cmd,
        ' so their work goes through the same command as the updates here.
        If db.OpenConn(conn) Then
            cmd = conn.CreateCommand
            tran = conn.BeginTransaction
            cmd.Transaction = tran
            Try

                ' An empty item id means a whole-title edit across all copies still at processid
                ' 2.
                If ACQITEMID = "" Then
                    strSQL = "update lib_acqbib set"
                    strSQL &= " title='" & Replace(_book.TITLE, "'", "''") & "'"
                    If _book.AUTHOR <> "" Then
                        strSQL &= ",author='" & Replace(_book.AUTHOR, "'", "''") & "'"
                    End If
                    If _book.ISBN <> "" Then
                        strSQL &= ",isbn='" & Replace(_book.ISBN, "'", "''") & "'"
                    End If
                    If _book.YEAR <> "" Then
                        strSQL &= ",year='" & Replace(_book.YEAR, "'", "''") & "'"
                    End If
                    If _book.EDITION <> "" Then
                        strSQL &= ",edition='" & Replace(_book.EDITION, "'", "''") & "'"
                    End If
                    ' Each numeric field goes through ToNumericLiteral, so a blank or non-numeric
                    ' value throws here and the catch rolls back any statements already run.
                    strSQL &= ",mattypeid=" & ToNumericLiteral(_book.MATTYPEID)
                    strSQL &= ",publisherid=" & ToNumericLiteral(_book.PUBLISHERID)
                    strSQL &= ",langcode='" & Replace(_book.LANGCODE, "'", "''") & "'"
                    strSQL &= ",prioid=" & ToNumericLiteral(_book.PRIOID)
                    strSQL &= ",reason='" & Replace(_book.REASON, "'", "''") & "'"
                    strSQL &= ",patronid=" & ToNumericLiteral(_book.PATRONID)
                    strSQL &= ",mediatype=" & ToNumericLiteral(_book.MEDIATYPE)
                    strSQL &= ",systemrequire='" & Replace(_book.SYSTEMREQUIRE, "'", "''") & "'"
                    strSQL &= " where acqbibid=" & ToNumericLiteral(ACQBIBID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Updates every copy of the bib at processid 2 with the shared pricing; an
                    ' empty price, netprice or discount is written as 0 rather than left
                    ' unchanged.
                    strSQL = "update lib_acqitem set"
                    strSQL &= " unit='" & Replace(_book.UNIT, "'", "''") & "'"
                    If _book.UPID <> "" Then
                        strSQL &= " ,upid=" & ToNumericLiteral(_book.UPID)
                    End If
                    If _book.PRICE <> "" Then
                        strSQL &= ",price=" & ToNumericLiteral(_book.PRICE)
                    Else
                        strSQL &= ",price=0"
                    End If
                    If _book.NETPRICE <> "" Then
                        strSQL &= ",netprice=" & ToNumericLiteral(_book.NETPRICE)
                    Else
                        strSQL &= ",netprice=0"
                    End If
                    If _book.DISCOUNT <> "" Then
                        strSQL &= ",discount=" & ToNumericLiteral(_book.DISCOUNT)
                    Else
                        strSQL &= ",discount=0"
                    End If
                    strSQL &= ",patronid=" & ToNumericLiteral(_book.PATRONID)
                    strSQL &= " where acqbibid=" & ToNumericLiteral(ACQBIBID)
                    strSQL &= " and processid=2"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    If curQTY <> _book.QUANTITY Then
                        Dim brLoop As Integer = 0
                        ' Removing copies: for curQTY 5 and QUANTITY 3, brLoop is 2 and the first
                        ' two snapshot rows (indexes 0 and 1) are removed. If the snapshot holds
                        ' fewer rows than brLoop, only those rows are removed.
                        If curQTY > _book.QUANTITY Then 'xóa
                            Dim str As String = ""
                            brLoop = curQTY - _book.QUANTITY
                            If tmpACQITEMID.Rows.Count > 0 Then
                                For i As Integer = 0 To tmpACQITEMID.Rows.Count - 1
                                    If i < brLoop Then
                                        ' The flag is set before delItem is tried, so Remove_Index
                                        ' runs after the commit even when delItem returns False
                                        ' for every row.
                                        briRemoveIndex = True
                                        'xoá item
                                        str = ""
                                        ' The lib_acqitem row and its history entry of type 4 are
                                        ' written only when delItem returns True; a False result
                                        ' leaves that row in place without raising an error.
                                        If objItem.delItem(tmpACQITEMID.Rows(i)("acqitemid").ToString, str, cmd, _CREATEDATE, _CREATETIME, reqIdx, _book.BIBID) Then
                                            strSQL = "delete from lib_acqitem "
                                            strSQL &= " where acqitemid = " & tmpACQITEMID.Rows(i)("acqitemid").ToString
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()

                                            strSQL = Insert_ResourceHistory(tmpACQITEMID.Rows(i)("acqitemid").ToString, 4, "")
                                            cmd.CommandText = strSQL
                                            cmd.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                            End If
                        ElseIf curQTY < _book.QUANTITY Then
                            brIndex = True 'thêm
                            ' Adding copies: for curQTY 2 and QUANTITY 5, brLoop is 3 and three
                            ' new items are inserted.
                            brLoop = _book.QUANTITY - curQTY
                            For i As Integer = 0 To brLoop - 1
                                'sinh acqitemid
                                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid"
                                If _book.UNIT <> "" Then
                                    strSQL &= ",unit"
                                End If
                                strSQL &= ",origin"
                                If _book.UPID <> "" Then
                                    strSQL &= ",upid"
                                End If
                                strSQL &= ")"
                                strSQL &= " values("
                                strSQL &= "lib_acqitem_seq.nextval"
                                strSQL &= "," & ToNumericLiteral(ACQBIBID)
                                If _book.PRICE <> "" Then
                                    strSQL &= "," & ToNumericLiteral(_book.PRICE)
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.NETPRICE <> "" Then
                                    strSQL &= "," & ToNumericLiteral(_book.NETPRICE)
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.DISCOUNT <> "" Then
                                    strSQL &= "," & ToNumericLiteral(_book.DISCOUNT)
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= "," & ToNumericLiteral(_book.LOCATIONID)
                                ' Fixed values for processid 2 and acqtypeid 0, matching the
                                ' column order above.
                                strSQL &= ",2,0"
                                If _book.UNIT <> "" Then
                                    strSQL &= ",'" & Replace(_book.UNIT, "'", "''") & "'"
                                End If
                                strSQL &= ",'" & Replace(_book.ORIGIN, "'", "''") & "'"
                                If _book.UPID <> "" Then
                                    strSQL &= "," & ToNumericLiteral(_book.UPID)
                                End If
                                ' The new id comes from lib_acqitem_seq and is handed back through
                                ' the :tempid return parameter, which is cleared and re-added on
                                ' each pass so only one binding exists per insert.
                                strSQL &= ") returning acqitemid into :tempid"
                                cmd.Parameters.Clear()
                                cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                                cmd.CommandText = strSQL
                                ' After this runs, ACQITEMID is overwritten with the new row's id
                                ' read from :tempid. Because it is ByVal, the caller's argument is
                                ' unaffected, and the rest of this pass keys on the new id.
                                cmd.ExecuteNonQuery()

                                'lấy ID đã thêm
                                ACQITEMID = cmd.Parameters(":tempid").Value.ToString()

                                'sinh ITEMID, MFNBIBID
                                Dim ITEMID = ""
                                ' ITEMID and strBibid start empty for each new copy. When addItem
                                ' returns True, the ITEMID value it leaves is stored on the
                                ' lib_acqitem row with itemstatus 200, and the book's BIBID is
                                ' written to lib_acqbib.
                                Dim strBibid As String = ""
                                'add item
                                If objItem.addItem(ACQITEMID, _book.BIBID, ITEMID, strBibid, cmd, isAuthError, currentDate, dateProcess, dateTime(0), dateTime(1), _book.LANGCODE, "") Then
                                    'update xe itemid vòa lib_acqitem
                                    strSQL = "update lib_acqitem set itemid='" & Replace(ITEMID, "'", "''") & "'"
                                    strSQL &= " ,itemstatus=200"
                                    strSQL &= " where acqitemid=" & ToNumericLiteral(ACQITEMID)
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()

                                    strSQL = "update lib_acqbib set bibid='" & Replace(CStr(_book.BIBID), "'", "''") & "'"
                                    strSQL &= " where acqbibid=" & ToNumericLiteral(ACQBIBID)
                                    cmd.CommandText = strSQL
                                    cmd.ExecuteNonQuery()
                                End If

                                'lưu lịch sử
                                strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                                ' History is recorded for every inserted copy with the change type
                                ' from CRTYPEID, whether or not addItem returned True.
                                cmd.CommandText = strSQL
                                cmd.ExecuteNonQuery()
                            Next

                        End If
                    Else    'qty=curQty, tiến hành update như bình thường
                        ' With the quantity unchanged, the same pricing update runs again without
                        ' patronid, followed by one history row for each snapshot item.
                        strSQL = "update lib_acqitem set"
                        strSQL &= " unit='" & Replace(_book.UNIT, "'", "''") & "'"
                        If _book.UPID <> "" Then
                            strSQL &= " ,upid=" & ToNumericLiteral(_book.UPID)
                        End If
                        If _book.PRICE <> "" Then
                            strSQL &= ",price=" & ToNumericLiteral(_book.PRICE)
                        Else
                            strSQL &= ",price=0"
                        End If
                        If _book.NETPRICE <> "" Then
                            strSQL &= ",netprice=" & ToNumericLiteral(_book.NETPRICE)
                        Else
                            strSQL &= ",netprice=0"
                        End If
                        If _book.DISCOUNT <> "" Then
                            strSQL &= ",discount=" & ToNumericLiteral(_book.DISCOUNT)
                        Else
                            strSQL &= ",discount=0"
                        End If
                        strSQL &= " where acqbibid=" & ToNumericLiteral(ACQBIBID)
                        strSQL &= " and processid=2"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()

                        'lưu lịch sử
                        For i As Integer = 0 To tmpACQITEMID.Rows.Count - 1
                            strSQL = Insert_ResourceHistory(tmpACQITEMID.Rows(i)("acqitemid").ToString, _book.CRTYPEID, "")
                            cmd.CommandText = strSQL
                            cmd.ExecuteNonQuery()
                        Next
                    End If
                Else    'update đơn lẻ item
                    ' Single-item edit: the title fields are updated as in the bulk path, but the
                    ' item update below is keyed by acqitemid alone, with no processid filter, no
                    ' patronid change and no quantity reconciliation.
                    strSQL = "update lib_acqbib set"
                    strSQL &= " title='" & Replace(_book.TITLE, "'", "''") & "'"
                    If _book.AUTHOR <> "" Then
                        strSQL &= ",author='" & Replace(_book.AUTHOR, "'", "''") & "'"
                    End If
                    If _book.ISBN <> "" Then
                        strSQL &= ",isbn='" & Replace(_book.ISBN, "'", "''") & "'"
                    End If
                    If _book.YEAR <> "" Then
                        strSQL &= ",year='" & Replace(_book.YEAR, "'", "''") & "'"
                    End If
                    If _book.EDITION <> "" Then
                        strSQL &= ",edition='" & Replace(_book.EDITION, "'", "''") & "'"
                    End If
                    strSQL &= ",mattypeid=" & ToNumericLiteral(_book.MATTYPEID)
                    strSQL &= ",publisherid=" & ToNumericLiteral(_book.PUBLISHERID)
                    strSQL &= ",langcode='" & Replace(_book.LANGCODE, "'", "''") & "'"
                    strSQL &= ",prioid=" & ToNumericLiteral(_book.PRIOID)
                    strSQL &= ",reason='" & Replace(_book.REASON, "'", "''") & "'"
                    strSQL &= ",patronid=" & ToNumericLiteral(_book.PATRONID)
                    strSQL &= ",mediatype=" & ToNumericLiteral(_book.MEDIATYPE)
                    strSQL &= ",systemrequire='" & Replace(_book.SYSTEMREQUIRE, "'", "''") & "'"
                    strSQL &= " where acqbibid=" & ToNumericLiteral(ACQBIBID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    strSQL = "update lib_acqitem set"
                    strSQL &= " unit='" & Replace(_book.UNIT, "'", "''") & "'"
                    If _book.UPID <> "" Then
                        strSQL &= " ,upid=" & ToNumericLiteral(_book.UPID)
                    End If
                    If _book.PRICE <> "" Then
                        strSQL &= ",price=" & ToNumericLiteral(_book.PRICE)
                    Else
                        strSQL &= ",price=0"
                    End If
                    If _book.NETPRICE <> "" Then
                        strSQL &= ",netprice=" & ToNumericLiteral(_book.NETPRICE)
                    Else
                        strSQL &= ",netprice=0"
                    End If
                    If _book.DISCOUNT <> "" Then
                        strSQL &= ",discount=" & ToNumericLiteral(_book.DISCOUNT)
                    Else
                        strSQL &= ",discount=0"
                    End If
                    strSQL &= " where acqitemid=" & ToNumericLiteral(ACQITEMID)
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    'lưu lịch sử
                    strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()
                End If

                ' The commit comes before indexing, so Add_Index and Remove_Index run only after
                ' the database changes are committed and are not part of the transaction.
                tran.Commit()
                db.CloseConn(conn)


                ' brIndex is set only by the increase branch and briRemoveIndex only by the
                ' decrease branch, so at most one of these calls runs per edit, keyed by the
                ' book's BIBID.
                If brIndex Then objItem.Add_Index(_book.BIBID) 'index
                If briRemoveIndex Then objItem.Remove_Index(_book.BIBID)


                Update_Media = True

            Catch ex As Exception
                tran.Rollback()
                ' The message shows a code built as 06.formId.39.1, followed by the exception
                ' text, and the function then returns False.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", Me.formId, 39, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Update_Media = False
            Finally
                ' Runs on both success and failure; on success the connection was already closed
                ' once right after the commit.
                db.CloseConn(conn)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Checks that a value reads as a decimal number under the invariant culture and returns the
    ''' original text unchanged, not a reformatted number, for splicing into SQL. For example,
    ''' "12.5" returns "12.5", while "1,5" and "" throw FormatException; CStr of Nothing gives "",
    ''' so Nothing also throws. The exception reaches the caller's catch, which rolls back.
    ''' </summary>
    Private Function ToNumericLiteral(ByVal value As Object) As String
        Dim text As String = CStr(value)
        Dim number As Decimal
        ' NumberStyles.Float also accepts surrounding spaces, a leading sign and an exponent, so "
        ' -3 " and "1E3" pass and are returned exactly as written.
        If Not Decimal.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
            Throw New FormatException("Invalid numeric value: " & text)
        End If
        Return text
    End Function

End Class
