Imports BelsaVik.Database
Imports BelsaVik.Security
Imports Acquisition.AcqResourceType
Imports System.Data.OleDb
Imports Acquisition.clsBibAll.BIBRECORD
Imports Acquisition.clsItemAll.ItemRec
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.TextFile
Partial Public Class Resource

    Private Shared Function BindText(ByVal cmd As OracleCommand, ByVal name As String, ByVal value As String) As String
        cmd.Parameters.Add(name, OracleDbType.Varchar2).Value = value
        Return ":" & name
    End Function
    Public Function Update_Bookfair(ByVal _book As AcqResourceType.Book, ByVal ACQBIBID As String, ByVal ACQITEMID As String, ByVal curQTY As Integer) As Boolean
        Dim ret As Boolean = False
        Dim GenNO As Boolean = False
        Dim datecreate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim createdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim dtime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim addmore As Boolean = False
        Dim delmore As Boolean = False
        Dim RET_CODE As Integer = -1
        Dim ds As DataTable = New DataTable
        ds = QueryAcqItemIDFromAcqBibID("2", ACQBIBID, ACQITEMID, "", "")
        Dim _DbExecute As DbExecute = New DbExecute
        Dim conn As OracleConnection = New OracleConnection
        If _DbExecute.OpenConn(conn) Then

            Dim Cmd As OracleCommand = conn.CreateCommand
            Dim trans As OracleTransaction = conn.BeginTransaction
            Cmd.Transaction = trans
            Try
                If ACQITEMID = "" Then
                    Cmd.Parameters.Clear()
                    strSQL = "update lib_acqbib set"
                    strSQL &= " title=" & BindText(Cmd, "p_title", _book.TITLE)
                    If _book.AUTHOR <> "" Then strSQL &= ",author=" & BindText(Cmd, "p_author", _book.AUTHOR)
                    If _book.ISBN <> "" Then strSQL &= ",isbn=" & BindText(Cmd, "p_isbn", _book.ISBN)
                    If _book.YEAR <> "" Then strSQL &= ",year=" & BindText(Cmd, "p_year", _book.YEAR)
                    If _book.EDITION <> "" Then strSQL &= ",edition=" & BindText(Cmd, "p_edition", _book.EDITION)
                    strSQL &= ",mattypeid=" & _book.MATTYPEID
                    strSQL &= ",publisherid=" & _book.PUBLISHERID
                    strSQL &= ",langcode=" & BindText(Cmd, "p_langcode", _book.LANGCODE)
                    strSQL &= ",prioid=" & _book.PRIOID
                    strSQL &= ",reason=" & BindText(Cmd, "p_reason", _book.REASON)
                    strSQL &= ",patronid=" & _book.PATRONID
                    strSQL &= " where acqbibid=" & ACQBIBID
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                    strSQL = "update lib_acqitem set"
                    strSQL &= " unit=" & BindText(Cmd, "p_unit", _book.UNIT)
                    If _book.UPID <> "" Then strSQL &= " ,upid=" & _book.UPID
                    If _book.PRICE <> "" Then
                        strSQL &= ",price=" & _book.PRICE
                    Else
                        strSQL &= ",price=0"
                    End If
                    If _book.NETPRICE <> "" Then
                        strSQL &= ",netprice=" & _book.NETPRICE
                    Else
                        strSQL &= ",netprice=0"
                    End If
                    If _book.DISCOUNT <> "" Then
                        strSQL &= ",discount=" & _book.DISCOUNT
                    Else
                        strSQL &= ",discount=0"
                    End If
                    strSQL &= ",patronid=" & _book.PATRONID
                    If _book.ISBOOKFAIR = 1 Then strSQL &= " ,isbookfair=1 , bookshop=" & _book.BOOKSHOP
                    strSQL &= " where acqbibid=" & ACQBIBID
                    strSQL &= " And processid = 2"
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                    If curQTY <> _book.QUANTITY Then
                        Dim chg As Integer = 0

                        If curQTY > _book.QUANTITY Then
                            chg = curQTY - _book.QUANTITY
                            If ds.Rows.Count > 0 Then
                                For j As Integer = 0 To ds.Rows.Count - 1
                                    If j < chg Then
                                        delmore = True
                                        Dim DeletedBarcode As String = ""
                                        If objItem.delItem(ds.Rows(j)("acqitemid").ToString(), DeletedBarcode, Cmd, _CREATEDATE, _CREATETIME, RET_CODE, _book.BIBID) Then
                                            strSQL = "delete from lib_acqitem "
                                            strSQL &= " where acqitemid = " & ds.Rows(j)("acqitemid").ToString()
                                            Cmd.CommandText = strSQL
                                            Cmd.ExecuteNonQuery()
                                            'insert history
                                            strSQL = Insert_ResourceHistory(ds.Rows(j)("acqitemid").ToString(), 4, "")
                                            Cmd.CommandText = strSQL
                                            Cmd.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                            End If
                        ElseIf _book.QUANTITY > curQTY Then
                            addmore = True
                            chg = _book.QUANTITY - curQTY

                            For k As Integer = 0 To chg - 1
                                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid,isbookfair"
                                If _book.UNIT <> "" Then
                                    strSQL &= ",unit"
                                End If
                                strSQL &= ",origin"
                                If _book.UPID <> "" Then
                                    strSQL &= ",upid"
                                End If
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= ",bookshop"
                                End If
                                strSQL &= ")"
                                strSQL &= " values("
                                strSQL &= "lib_acqitem_seq.nextval"
                                strSQL &= "," & ACQBIBID
                                If _book.PRICE <> "" Then
                                    strSQL &= "," & _book.PRICE
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.NETPRICE <> "" Then
                                    strSQL &= "," & _book.NETPRICE
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.DISCOUNT <> "" Then
                                    strSQL &= "," & _book.DISCOUNT
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= "," & _book.LOCATIONID
                                'Resource_process.product
                                strSQL &= ",2,0"
                                strSQL &= "," & _book.PATRONID
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= ",1"
                                Else
                                    strSQL &= ",0"
                                End If
                                Cmd.Parameters.Clear()
                                If _book.UNIT <> "" Then
                                    strSQL &= "," & BindText(Cmd, "p_unit", _book.UNIT)
                                End If
                                strSQL &= "," & BindText(Cmd, "p_origin", _book.ORIGIN)
                                If _book.UPID <> "" Then
                                    strSQL &= "," & _book.UPID
                                End If
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= "," & _book.BOOKSHOP
                                End If
                                strSQL &= ") returning acqitemid into :tempid"
                                Cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                                ACQITEMID = Cmd.Parameters(":tempid").Value.ToString
                                Dim itemid As String = ""
                                Dim accno As String = ""
                                If objItem.addItem(ACQITEMID, _book.BIBID, itemid, accno, Cmd, GenNO, datecreate, createdate, dtime(0), dtime(1), _book.LANGCODE, "") Then

                                    Cmd.Parameters.Clear()
                                    strSQL = "update lib_acqitem set itemid=" & BindText(Cmd, "p_itemid", itemid)
                                    strSQL &= " ,itemstatus=" & 200
                                    strSQL &= " where acqitemid=" & ACQITEMID
                                    Cmd.CommandText = strSQL
                                    Cmd.ExecuteNonQuery()
                                    Cmd.Parameters.Clear()

                                    strSQL = "update lib_acqbib set bibid=" & BindText(Cmd, "p_bibid", _book.BIBID)
                                    strSQL &= " where acqbibid=" & ACQBIBID
                                    Cmd.CommandText = strSQL
                                    Cmd.ExecuteNonQuery()
                                    Cmd.Parameters.Clear()
                                End If

                                strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            Next k

                        End If
                    Else
                        Cmd.Parameters.Clear()
                        strSQL = "update lib_acqitem set"
                        strSQL &= " unit=" & BindText(Cmd, "p_unit", _book.UNIT)
                        If _book.UPID <> "" Then strSQL &= " ,upid=" & _book.UPID
                        If _book.PRICE <> "" Then
                            strSQL &= ",price=" & _book.PRICE
                        Else
                            strSQL &= ",price=0"
                        End If
                        If _book.NETPRICE <> "" Then
                            strSQL &= ",netprice=" & _book.NETPRICE
                        Else
                            strSQL &= ",netprice=0"
                        End If
                        If _book.DISCOUNT <> "" Then
                            strSQL &= ",discount=" & _book.DISCOUNT
                        Else
                            strSQL &= ",discount=0"
                        End If
                        If _book.ISBOOKFAIR = 1 Then strSQL &= ",isbookfair=1 , bookshop=" & _book.BOOKSHOP
                        strSQL &= " where acqbibid=" & ACQBIBID
                        strSQL &= " and processid=2"
                        Cmd.CommandText = strSQL
                        Cmd.ExecuteNonQuery()
                        Cmd.Parameters.Clear()
                        For i As Integer = 0 To ds.Rows.Count - 1
                            strSQL = Insert_ResourceHistory(ds.Rows(i)("acqitemid").ToString(), _book.CRTYPEID, "")
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                        Next

                    End If
                Else
                    Cmd.Parameters.Clear()
                    strSQL = "update lib_acqbib set"
                    strSQL &= " title=" & BindText(Cmd, "p_title", _book.TITLE)
                    If _book.AUTHOR <> "" Then strSQL &= ",author=" & BindText(Cmd, "p_author", _book.AUTHOR)
                    If _book.ISBN <> "" Then strSQL &= ",isbn=" & BindText(Cmd, "p_isbn", _book.ISBN)
                    If _book.YEAR <> "" Then strSQL &= ",year=" & BindText(Cmd, "p_year", _book.YEAR)
                    If _book.EDITION <> "" Then strSQL &= ",edition=" & BindText(Cmd, "p_edition", _book.EDITION)
                    strSQL &= ",mattypeid=" & _book.MATTYPEID
                    strSQL &= ",publisherid=" & _book.PUBLISHERID
                    strSQL &= ",langcode=" & BindText(Cmd, "p_langcode", _book.LANGCODE)
                    strSQL &= ",prioid=" & _book.PRIOID
                    strSQL &= ",reason=" & BindText(Cmd, "p_reason", _book.REASON)
                    strSQL &= ",patronid=" & _book.PATRONID
                    strSQL &= " where acqbibid=" & ACQBIBID
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                    If curQTY <> _book.QUANTITY Then
                        Dim chg As Integer = 0
                        If curQTY > _book.QUANTITY Then
                            chg = curQTY - _book.QUANTITY
                            If ds.Rows.Count > 0 Then
                                For j As Integer = 0 To ds.Rows.Count - 1
                                    If j < chg Then
                                        delmore = True
                                        Dim DeletedBarcode As String = ""
                                        If objItem.delItem(ds.Rows(j)("acqitemid").ToString(), DeletedBarcode, Cmd, _CREATEDATE, _CREATETIME, RET_CODE, _book.BIBID) Then
                                            strSQL = "delete from lib_acqitem "
                                            strSQL &= " where acqitemid = " & ds.Rows(j)("acqitemid").ToString()
                                            Cmd.CommandText = strSQL
                                            Cmd.ExecuteNonQuery()
                                            'insert history
                                            strSQL = Insert_ResourceHistory(ds.Rows(j)("acqitemid").ToString(), 4, "")
                                            Cmd.CommandText = strSQL
                                            Cmd.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                            End If
                        ElseIf _book.QUANTITY > curQTY Then
                            addmore = True
                            chg = _book.QUANTITY - curQTY

                            For k As Integer = 0 To chg - 1
                                strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,patronid,isbookfair"
                                If _book.UNIT <> "" Then
                                    strSQL &= ",unit"
                                End If
                                strSQL &= ",origin"
                                If _book.UPID <> "" Then
                                    strSQL &= ",upid"
                                End If
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= ",bookshop"
                                End If
                                strSQL &= ")"
                                strSQL &= " values("
                                strSQL &= "lib_acqitem_seq.nextval"
                                strSQL &= "," & ACQBIBID
                                If _book.PRICE <> "" Then
                                    strSQL &= "," & _book.PRICE
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.NETPRICE <> "" Then
                                    strSQL &= "," & _book.NETPRICE
                                Else
                                    strSQL &= ",0"
                                End If
                                If _book.DISCOUNT <> "" Then
                                    strSQL &= "," & _book.DISCOUNT
                                Else
                                    strSQL &= ",0"
                                End If
                                strSQL &= "," & _book.LOCATIONID
                                'Resource_process.product
                                strSQL &= ",2,0"
                                strSQL &= "," & _book.PATRONID
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= ",1"
                                Else
                                    strSQL &= ",0"
                                End If
                                Cmd.Parameters.Clear()
                                If _book.UNIT <> "" Then
                                    strSQL &= "," & BindText(Cmd, "p_unit", _book.UNIT)
                                End If
                                strSQL &= "," & BindText(Cmd, "p_origin", _book.ORIGIN)
                                If _book.UPID <> "" Then
                                    strSQL &= "," & _book.UPID
                                End If
                                If _book.ISBOOKFAIR = 1 Then
                                    strSQL &= "," & _book.BOOKSHOP
                                End If
                                strSQL &= ") returning acqitemid into :tempid"
                                Cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                                ACQITEMID = Cmd.Parameters(":tempid").Value.ToString
                                Dim itemid As String = ""
                                Dim accno As String = ""
                                If (objItem.addItem(ACQITEMID, _book.BIBID, itemid, accno, Cmd, GenNO, datecreate, createdate, dtime(0), dtime(1), _book.LANGCODE, "")) Then

                                    Cmd.Parameters.Clear()
                                    strSQL = "update lib_acqitem set itemid=" & BindText(Cmd, "p_itemid", itemid)
                                    strSQL &= " ,itemstatus=" & 200
                                    strSQL &= " where acqitemid=" & ACQITEMID
                                    Cmd.CommandText = strSQL
                                    Cmd.ExecuteNonQuery()
                                    Cmd.Parameters.Clear()

                                    strSQL = "update lib_acqbib set bibid=" & BindText(Cmd, "p_bibid", _book.BIBID)
                                    strSQL &= " where acqbibid=" & ACQBIBID
                                    Cmd.CommandText = strSQL
                                    Cmd.ExecuteNonQuery()
                                    Cmd.Parameters.Clear()
                                End If

                                strSQL = Insert_ResourceHistory(ACQITEMID, _book.CRTYPEID, "")
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            Next k

                        End If
                    Else
                        Cmd.Parameters.Clear()
                        strSQL = "update lib_acqitem set"
                        strSQL &= " unit=" & BindText(Cmd, "p_unit", _book.UNIT)
                        If _book.UPID <> "" Then strSQL &= " ,upid=" & _book.UPID
                        If _book.PRICE <> "" Then
                            strSQL &= ",price=" & _book.PRICE
                        Else
                            strSQL &= ",price=0"
                        End If
                        If _book.NETPRICE <> "" Then
                            strSQL &= ",netprice=" & _book.NETPRICE
                        Else
                            strSQL &= ",netprice=0"
                        End If
                        If _book.DISCOUNT <> "" Then
                            strSQL &= ",discount=" & _book.DISCOUNT
                        Else
                            strSQL &= ",discount=0"
                        End If
                        If _book.ISBOOKFAIR = 1 Then strSQL &= ",isbookfair=1 , bookshop=" & _book.BOOKSHOP
                        strSQL &= " ,patronid=" & _book.PATRONID
                        strSQL &= " where acqbibid=" & ACQBIBID
                        strSQL &= " and acqitemid in (" & ACQITEMID & ")"
                        strSQL &= " and processid=2"
                        Cmd.CommandText = strSQL
                        Cmd.ExecuteNonQuery()
                        Cmd.Parameters.Clear()
                        For i As Integer = 0 To ds.Rows.Count - 1
                            strSQL = Insert_ResourceHistory(ds.Rows(i)("acqitemid").ToString(), _book.CRTYPEID, "")
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                        Next

                    End If
                End If

                trans.Commit()
                _DbExecute.CloseConn(conn)
                If addmore Then objItem.Add_Index(_book.BIBID)
                If delmore Then objItem.Remove_Index(_book.BIBID)

                ret = True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 38, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ret = False
            Finally
                _DbExecute.CloseConn(conn)
            End Try
        End If
        Return ret
    End Function

End Class
