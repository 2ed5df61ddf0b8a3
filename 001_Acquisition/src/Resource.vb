' Saves book acquisition requests to Oracle and creates a library item for each copy, doing all of
' a call's database writes in one transaction. Insert_Book and Insert_BookFair take the same path:
' reuse or insert one lib_acqbib title row, then for each of QUANTITY copies insert a lib_acqitem
' row and a history row, call objItem.addItem, and write the returned item and bib ids back when
' it succeeds. After commit, objItem.Add_Index is called with the bib id. The two methods differ
' in the isbookfair value, the last lib_acqitem column (note or bookshop), how prices are bound,
' and the error code shown. Both share the strSQL field and the objItem instance.
Imports Oracle.ManagedDataAccess.Client
Imports System.String
Imports BelsaVik.Database
Imports BelsaVik.Database.DbExecute

Partial Public Class Resource

    ''' <summary>
    ''' One objItem serves every call on this Resource instance; it creates the item rows and does
    ''' the index step after commit.
    ''' </summary>
    Dim objClass As New AcqClass
    Dim objItem As New AcqMgnItem
    Dim objPolicy As New Policy
    ''' <summary>
    ''' Each statement starts with a plain assignment before the appends, so text from the previous
    ''' statement never carries over.
    ''' </summary>
    Dim strSQL As String = ""

    ''' <summary>
    ''' lib_acqitem.processid of the items the receipt screen inspects: 603, all copies received.
    ''' </summary>
    Public Enum ResourceType
        BookResource = 603
    End Enum

    ''' <summary>
    ''' lib_item.itemstatusid an item gets when its inspection is cancelled: 16.
    ''' </summary>
    Public Enum ResourceStatus
        ACQ_EXAMINE_CANCEL = 16
    End Enum
    ''' <summary>
    ''' Read from the server once, when the Resource is constructed, so a long-lived instance keeps
    ''' that first value.
    ''' </summary>
    Dim _CREATEDATE As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    ''' <summary>
    ''' Field initializers run in declaration order, so objClass above already exists here; moving
    ''' this line above objClass would call GetServerTime on Nothing.
    ''' </summary>
    Dim _CREATETIME As String = objClass.GetServerTime()
    ''' <summary>
    ''' Becomes the second part of the error code in the message boxes, for example
    ''' "06.&lt;formId&gt;.34.1" in Insert_Book.
    ''' </summary>
    Dim formId As Integer = GlobalVar._AcqSQL

    ''' <summary>
    ''' Returns True only after the commit succeeds and False after a rollback; if OpenConn fails,
    ''' nothing runs and the function returns Boolean's default, False.
    ''' </summary>
    Public Function Insert_Book(_book As AcqResourceType.Book) As Boolean
        Dim _bibid As String = ""
        Dim _acqbibid As String = ""
        Dim _acqitemid As String = ""
        Dim _flagIsIDX As Boolean = False
        ' _chkdate, _USEYEAR and both parts of _crtime are used only as arguments to addItem for
        ' each copy.
        Dim _chkdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim _USEYEAR As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        ' The "yyyyMMdd hh24miss" format holds one space, so Split gives two parts: (0) the date and
        ' (1) the time.
        Dim _crtime As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim db As New BelsaVik.Database.DbExecute
        Dim dbconn As New OracleConnection
        Dim dbcomd As OracleCommand
        Dim dbtran As OracleTransaction
        Dim dbRead As OracleDataReader
        ' Every statement below runs through dbcomd on dbtran, so they commit or roll back
        ' together: a failure on the third copy also undoes the first two copies and any new
        ' lib_acqbib row.
        If db.OpenConn(dbconn) Then
            dbcomd = dbconn.CreateCommand
            dbtran = dbconn.BeginTransaction
            dbcomd.Transaction = dbtran
            Try
                'เซฟลง Lib_acqbib
                'Insert ลง table Lib_acqbib ถ้าเข้าเป็นรายการซ้ำไม่ต้อง insert
                If _book.RACQBIBID = "" Then
                    ' The new acqbibid comes from lib_acqbib_seq. MATTYPEID, PRIOID and REPEATFLAG
                    ' go into the SQL text itself rather than as parameters, so each must already
                    ' be numeric text or the statement fails to parse.
                    strSQL = "insert into lib_acqbib(acqbibid,title,author,isbn,year,edition,mattypeid,publisherid,bibid"
                    strSQL &= ",newbibflag,langcode,prioid,reason,patronid"
                    strSQL &= ",repeatflag,repeatnote)"
                    strSQL &= " values("
                    strSQL &= "lib_acqbib_seq.nextval"
                    strSQL &= ",:title"
                    strSQL &= ",:author"
                    strSQL &= ",:isbn"
                    strSQL &= ",:year"
                    strSQL &= ",:edition"
                    strSQL &= "," & _book.MATTYPEID
                    strSQL &= ",:publisherid"
                    strSQL &= ",:bibid"
                    ' newbibflag is 1 when the caller supplied a BIBID and 0 when BIBID is empty.
                    If _book.BIBID <> "" Then
                        strSQL &= ",1" 'ลงเข้าระบบเล่มเดียวแต่ให้บาร์โค๊ดได้หลายอัน
                    Else
                        strSQL &= ",0"
                    End If
                    strSQL &= ",:langcode"
                    strSQL &= "," & _book.PRIOID
                    strSQL &= ",:reason"
                    strSQL &= ",:patronid"
                    strSQL &= "," & _book.REPEATFLAG
                    strSQL &= ",:repeatnote"
                    strSQL &= ") returning acqbibid into :tempid"
                    ' ODP.NET binds by position unless BindByName is set, so the Add calls must
                    ' follow the placeholder order in the text; Clear removes the previous
                    ' statement's parameters from the shared command.
                    dbcomd.Parameters.Clear()
                    dbcomd.Parameters.Add(":title", OracleDbType.Varchar2).Value = _book.TITLE
                    dbcomd.Parameters.Add(":author", OracleDbType.Varchar2).Value = _book.AUTHOR
                    dbcomd.Parameters.Add(":isbn", OracleDbType.Varchar2).Value = _book.ISBN
                    dbcomd.Parameters.Add(":year", OracleDbType.Varchar2).Value = _book.YEAR
                    dbcomd.Parameters.Add(":edition", OracleDbType.Varchar2).Value = _book.EDITION
                    dbcomd.Parameters.Add(":publisherid", OracleDbType.Varchar2).Value = _book.PUBLISHERID
                    dbcomd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _book.BIBID
                    dbcomd.Parameters.Add(":langcode", OracleDbType.Varchar2).Value = _book.LANGCODE
                    dbcomd.Parameters.Add(":reason", OracleDbType.Varchar2).Value = _book.REASON
                    dbcomd.Parameters.Add(":patronid", OracleDbType.Varchar2).Value = _book.PATRONID
                    dbcomd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = _book.REPEATNOTE
                    ' The RETURNING clause fills this output slot with the sequence value, which
                    ' is read back as text right after ExecuteNonQuery.
                    dbcomd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    _acqbibid = dbcomd.Parameters(":tempid").Value.ToString
                Else
                    _acqbibid = _book.RACQBIBID
                End If
                'เซฟลง lib_acqitem
                For i As Integer = 0 To _book.QUANTITY - 1
                    ' LOCATIONID, PROCESSID and CRTYPEID are written into the text as literals.
                    ' isbookfair is fixed at 0 on this path, and the note column carries NOTE.
                    strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,unit,origin,upid,patronid,isbookfair,note)"     '-type1
                    strSQL &= " values("
                    strSQL &= "lib_acqitem_seq.nextval"
                    strSQL &= ",:acqbibid"
                    strSQL &= ",:price"
                    strSQL &= ",:netprice"
                    strSQL &= ",:discount"
                    strSQL &= "," & _book.LOCATIONID
                    strSQL &= "," & _book.PROCESSID
                    strSQL &= "," & _book.CRTYPEID
                    strSQL &= ",:unit"
                    strSQL &= ",:origin"
                    strSQL &= ",:upid"
                    strSQL &= ",:patronid,0"
                    strSQL &= ",:note"
                    strSQL &= ") returning acqitemid into :tempid2"
                    dbcomd.Parameters.Clear()
                    dbcomd.Parameters.Add(":acqbibid", OracleDbType.Varchar2).Value = _acqbibid
                    ' CDbl throws on non-numeric PRICE or NETPRICE; the Catch below then rolls
                    ' back everything written so far in this call.
                    dbcomd.Parameters.Add(":price", OracleDbType.Double).Value = CDbl(_book.PRICE)
                    dbcomd.Parameters.Add(":netprice", OracleDbType.Double).Value = CDbl(_book.NETPRICE)
                    dbcomd.Parameters.Add(":discount", OracleDbType.Varchar2).Value = _book.DISCOUNT
                    dbcomd.Parameters.Add(":unit", OracleDbType.Varchar2).Value = _book.UNIT
                    dbcomd.Parameters.Add(":origin", OracleDbType.Varchar2).Value = _book.ORIGIN
                    dbcomd.Parameters.Add(":upid", OracleDbType.Varchar2).Value = _book.UPID
                    dbcomd.Parameters.Add(":patronid", OracleDbType.Varchar2).Value = _book.PATRONID
                    dbcomd.Parameters.Add(":note", OracleDbType.Varchar2).Value = _book.NOTE
                    dbcomd.Parameters.Add(":tempid2", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    _acqitemid = dbcomd.Parameters(":tempid2").Value.ToString
                    'เก็บ History การเข้ารายการ
                    strSQL = Insert_ResourceHistory(_acqitemid, _book.CRTYPEID, "")
                    dbcomd.Parameters.Clear()
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    'insert item จาก lib_acqitem
                    Dim _flaghasitem As Boolean
                    Dim _itm As String = ""
                    Dim _itmsts As String = ""
                    ' addItem gets the same dbcomd, so whatever it runs on that command joins this
                    ' transaction. Its Boolean result decides whether the two updates below run,
                    ' and _itm and _bibid are read again after the call.
                    _flaghasitem = objItem.addItem(_acqitemid, _bibid, _itm, _itmsts, dbcomd, _flagIsIDX, _chkdate, _USEYEAR, _crtime(0), _crtime(1), _book.LANGCODE, _book.NOTE)
                    If _flaghasitem = True Then
                        'update itemid,itemstatus ใน lib_acqitem 
                        strSQL = "update lib_acqitem set itemid='" & _itm & "'"
                        strSQL &= " ,itemstatus=200"
                        strSQL &= " where acqitemid=" & _acqitemid
                        dbcomd.Parameters.Clear()
                        dbcomd.CommandText = strSQL
                        dbcomd.ExecuteNonQuery()
                        'update_bibid,repeatflag,repeatnote ใน lib_acqbib
                        strSQL = "update lib_acqbib set bibid='" & _bibid & "'"
                        strSQL &= " ,repeatflag= " & _book.REPEATFLAG & " "
                        strSQL &= " ,repeatnote=:repeatnote"
                        strSQL &= " where acqbibid=:acqbibid"
                        dbcomd.Parameters.Clear()
                        dbcomd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = _book.REPEATNOTE
                        dbcomd.Parameters.Add(":acqbibid", OracleDbType.Varchar2).Value = _acqbibid
                        dbcomd.CommandText = strSQL
                        dbcomd.ExecuteNonQuery()
                    End If
                Next

                ' The connection is closed here and again in Finally, which runs even after Return
                ' True.
                dbtran.Commit()
                db.CloseConn(dbconn)
                'end
                'Add to Index server
                objItem.Add_Index(_bibid)
                Return True
            Catch ex As Exception
                ' Discards every row this call wrote, including a newly inserted lib_acqbib row,
                ' so no half-saved copies remain.
                dbtran.Rollback()
                ' The warning shows code "06.<formId>.34.1" followed by the exception text, then
                ' the function returns False.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 34, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                ' Runs on both the True and the False return paths, after the Try or Catch body.
                db.CloseConn(dbconn)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Follows the same transaction path as Insert_Book, but marks every copy with isbookfair 1,
    ''' stores BOOKSHOP where Insert_Book stores NOTE, binds prices as text, and reports errors with
    ''' code 131.
    ''' </summary>
    Public Function Insert_BookFair(_book As AcqResourceType.Book) As Boolean 'เข้าบูธหนังสือ
        Dim _bibid As String = ""
        Dim _acqbibid As String = ""
        Dim _acqitemid As String = ""
        Dim _flagIsIDX As Boolean = False
        Dim _chkdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1", False)
        Dim _USEYEAR As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False)
        Dim _crtime As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        Dim db As New BelsaVik.Database.DbExecute
        Dim dbconn As New OracleConnection
        Dim dbcomd As OracleCommand
        Dim dbtran As OracleTransaction
        Dim dbRead As OracleDataReader
        If db.OpenConn(dbconn) Then
            dbcomd = dbconn.CreateCommand
            dbtran = dbconn.BeginTransaction
            dbcomd.Transaction = dbtran
            Try
                'เซฟลง Lib_acqbib
                If _book.RACQBIBID = "" Then
                    strSQL = "insert into lib_acqbib(acqbibid,title,author,isbn,year,edition,mattypeid,publisherid,bibid"
                    strSQL &= ",newbibflag,langcode,prioid,reason,patronid"
                    strSQL &= ",repeatflag,repeatnote)"
                    strSQL &= " values("
                    strSQL &= "lib_acqbib_seq.nextval"
                    strSQL &= ",:title"
                    strSQL &= ",:author"
                    strSQL &= ",:isbn"
                    strSQL &= ",:year"
                    strSQL &= ",:edition"
                    strSQL &= "," & _book.MATTYPEID
                    strSQL &= ",:publisherid"
                    strSQL &= ",:bibid"
                    If _book.BIBID <> "" Then
                        strSQL &= ",1" 'ลงเข้าระบบเล่มเดียวแต่ให้บาร์โค๊ดได้หลายอัน
                    Else
                        strSQL &= ",0"
                    End If
                    strSQL &= ",:langcode"
                    strSQL &= "," & _book.PRIOID
                    strSQL &= ",:reason"
                    strSQL &= ",:patronid"
                    strSQL &= "," & _book.REPEATFLAG
                    strSQL &= ",:repeatnote"
                    strSQL &= ") returning acqbibid into :tempid"
                    dbcomd.Parameters.Clear()
                    dbcomd.Parameters.Add(":title", OracleDbType.Varchar2).Value = _book.TITLE
                    dbcomd.Parameters.Add(":author", OracleDbType.Varchar2).Value = _book.AUTHOR
                    dbcomd.Parameters.Add(":isbn", OracleDbType.Varchar2).Value = _book.ISBN
                    dbcomd.Parameters.Add(":year", OracleDbType.Varchar2).Value = _book.YEAR
                    dbcomd.Parameters.Add(":edition", OracleDbType.Varchar2).Value = _book.EDITION
                    dbcomd.Parameters.Add(":publisherid", OracleDbType.Varchar2).Value = _book.PUBLISHERID
                    dbcomd.Parameters.Add(":bibid", OracleDbType.Varchar2).Value = _book.BIBID
                    dbcomd.Parameters.Add(":langcode", OracleDbType.Varchar2).Value = _book.LANGCODE
                    dbcomd.Parameters.Add(":reason", OracleDbType.Varchar2).Value = _book.REASON
                    dbcomd.Parameters.Add(":patronid", OracleDbType.Varchar2).Value = _book.PATRONID
                    dbcomd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = _book.REPEATNOTE
                    dbcomd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    _acqbibid = dbcomd.Parameters(":tempid").Value.ToString
                Else
                    _acqbibid = _book.RACQBIBID
                End If
                'เซฟลง lib_acqitem
                For i As Integer = 0 To _book.QUANTITY - 1
                    ' This column list ends with bookshop instead of note, so NOTE is not stored
                    ' in lib_acqitem on this path.
                    strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,unit,origin,upid,patronid,isbookfair,bookshop)"     '-type1
                    strSQL &= " values("
                    strSQL &= "lib_acqitem_seq.nextval"
                    strSQL &= ",:acqbibid"
                    strSQL &= ",:price"
                    strSQL &= ",:netprice"
                    strSQL &= ",:discount"
                    strSQL &= "," & _book.LOCATIONID
                    strSQL &= "," & _book.PROCESSID
                    strSQL &= "," & _book.CRTYPEID
                    strSQL &= ",:unit"
                    strSQL &= ",:origin"
                    strSQL &= ",:upid"
                    strSQL &= ",:patronid"
                    ' The literal 1 fills isbookfair, and :bookshop takes the last column.
                    strSQL &= ",1,:bookshop"
                    strSQL &= ") returning acqitemid into :tempid2"
                    dbcomd.Parameters.Clear()
                    dbcomd.Parameters.Add(":acqbibid", OracleDbType.Varchar2).Value = _acqbibid
                    ' PRICE and NETPRICE are bound as Varchar2 without CDbl, so Oracle converts
                    ' them to the column type. A non-numeric value fails at ExecuteNonQuery and
                    ' leads to the same rollback.
                    dbcomd.Parameters.Add(":price", OracleDbType.Varchar2).Value = _book.PRICE
                    dbcomd.Parameters.Add(":netprice", OracleDbType.Varchar2).Value = _book.NETPRICE
                    dbcomd.Parameters.Add(":discount", OracleDbType.Varchar2).Value = _book.DISCOUNT
                    dbcomd.Parameters.Add(":unit", OracleDbType.Varchar2).Value = _book.UNIT
                    dbcomd.Parameters.Add(":origin", OracleDbType.Varchar2).Value = _book.ORIGIN
                    dbcomd.Parameters.Add(":upid", OracleDbType.Varchar2).Value = _book.UPID
                    dbcomd.Parameters.Add(":patronid", OracleDbType.Varchar2).Value = _book.PATRONID
                    dbcomd.Parameters.Add(":bookshop", OracleDbType.Varchar2).Value = _book.BOOKSHOP
                    dbcomd.Parameters.Add(":tempid2", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    _acqitemid = dbcomd.Parameters(":tempid2").Value.ToString
                    'เก็บ History การเข้ารายการ
                    strSQL = Insert_ResourceHistory(_acqitemid, _book.CRTYPEID, "")
                    dbcomd.Parameters.Clear()
                    dbcomd.CommandText = strSQL
                    dbcomd.ExecuteNonQuery()
                    'insert item จาก lib_acqitem
                    Dim _flaghasitem As Boolean
                    Dim _itm As String = ""
                    Dim _itmsts As String = ""
                    ' NOTE is still passed to addItem here even though this path does not write it
                    ' to lib_acqitem.
                    _flaghasitem = objItem.addItem(_acqitemid, _bibid, _itm, _itmsts, dbcomd, _flagIsIDX, _chkdate, _USEYEAR, _crtime(0), _crtime(1), _book.LANGCODE, _book.NOTE)
                    If _flaghasitem = True Then
                        'update itemid,itemstatus ใน lib_acqitem 
                        strSQL = "update lib_acqitem set itemid='" & _itm & "'"
                        strSQL &= " ,itemstatus=200"
                        strSQL &= " where acqitemid=" & _acqitemid
                        dbcomd.Parameters.Clear()
                        dbcomd.CommandText = strSQL
                        dbcomd.ExecuteNonQuery()
                        'update_bibid,repeatflag,repeatnote ใน lib_acqbib
                        strSQL = "update lib_acqbib set bibid='" & _bibid & "'"
                        strSQL &= " ,repeatflag= " & _book.REPEATFLAG & " "
                        strSQL &= " ,repeatnote=:repeatnote"
                        strSQL &= " where acqbibid=:acqbibid"
                        dbcomd.Parameters.Clear()
                        dbcomd.Parameters.Add(":repeatnote", OracleDbType.Varchar2).Value = _book.REPEATNOTE
                        dbcomd.Parameters.Add(":acqbibid", OracleDbType.Varchar2).Value = _acqbibid
                        dbcomd.CommandText = strSQL
                        dbcomd.ExecuteNonQuery()
                    End If
                Next

                ' The commit covers the title row, every copy row, the history rows and the
                ' statements addItem ran on dbcomd.
                dbtran.Commit()
                db.CloseConn(dbconn)
                'end
                'Add to Index server
                objItem.Add_Index(_bibid)
                Return True
            Catch ex As Exception
                ' Rolling back here also undoes a lib_acqbib row inserted earlier in this call.
                dbtran.Rollback()
                ' Same warning as Insert_Book but with code "06.<formId>.131.1", so the message
                ' shows which method failed.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 131, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                ' Closes the connection on every path once OpenConn has succeeded.
                db.CloseConn(dbconn)
            End Try
        End If
    End Function

End Class
