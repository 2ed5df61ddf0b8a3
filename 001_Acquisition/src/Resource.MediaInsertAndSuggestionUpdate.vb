Imports BelsaVik.Database
Imports BelsaVik.Dates
Imports BelsaVik.File
Imports BelsaVik.StrUtils
Imports BelsaVik.Tables
Imports BelsaVik.WebService
Imports System.Web.HttpUtility
Imports TordaVio.AcquisitionService
Imports BelsaVik
Imports Microsoft.Office.Interop
Imports System.Web
Imports Get005Helper.MARCFunc
Partial Public Class Resource
    Public Function Insert_Media(_media As AcqResourceType.Media) As Boolean
        Dim AcqItemID As String = ""
        Dim AcqBibID As String = ""
        Dim tempID As String = ""
        Dim bComplete As Boolean = False


        'Lấy thông tin thời gian
        Dim ItemModifyTime As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMddhh24miss.ff1")
        Dim ItemModifyDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd")
        Dim ServerDateTime() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim cmd As New DbExecute
        Dim conn As New Oracle.ManagedDataAccess.Client.OracleConnection
        Dim Oracmd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim reader As Oracle.ManagedDataAccess.Client.OracleDataReader
        If cmd.OpenConn(conn) Then
            Oracmd = conn.CreateCommand()
            trans = conn.BeginTransaction
            Oracmd.Transaction = trans
            Try
                'Thêm Bib tạm nếu đơn bổ sung rỗng.
                If _media.RACQBIBID = "" Then
                    strSQL = "insert into lib_acqbib(acqbibid,title,author,isbn,year,edition,mattypeid,publisherid,bibid"
                    strSQL &= ",newbibflag,langcode,prioid,reason,patronid"
                    strSQL &= ",repeatflag,repeatnote)"
                    strSQL &= " values("
                    strSQL &= "lib_acqbib_seq.nextval"
                    strSQL &= ",'" & Replace(_media.TITLE, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_media.AUTHOR, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_media.ISBN, "'", "''") & "'"
                    strSQL &= "," & _media.YEAR & ""
                    strSQL &= ",'" & Replace(_media.EDITION, "'", "''") & "'"
                    strSQL &= "," & _media.MATTYPEID & ""
                    strSQL &= "," & _media.PUBLISHERID & ""
                    strSQL &= ",'" & Replace(_media.BIBID, "'", "''") & "'"
                    If _media.BIBID <> "" Then
                        strSQL &= ",1"
                    Else
                        strSQL &= ",0"
                    End If
                    strSQL &= ",'" & Replace(_media.LANGCODE, "'", "''") & "'"
                    strSQL &= "," & _media.PRIOID & ""
                    strSQL &= ",'" & Replace(_media.REASON, "'", "''") & "'"
                    strSQL &= "," & _media.PATRONID & ""
                    strSQL &= "," & _media.REPEATFLAG & ""
                    strSQL &= ",'" & Replace(_media.REPEATNOTE, "'", "''") & "'"
                    '' Thông tin đơn bổ sung
                    strSQL &= "," & _media.MEDIATYPE & ""
                    strSQL &= ",'" & Replace(_media.SYSTEMREQUIRE, "'", "''") & "'"
                    strSQL &= ") returning acqbibid into :tempid"
                    Oracmd.Parameters.Clear()
                    Oracmd.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    Oracmd.CommandText = strSQL
                    Oracmd.ExecuteNonQuery()
                    tempID = Oracmd.Parameters(":tempid").Value.ToString
                Else
                    tempID = _media.RACQBIBID
                End If

                For z As Integer = 0 To _media.QUANTITY - 1
                    'Thêm Item
                    strSQL = "insert into lib_acqitem(acqitemid,acqbibid,price,netprice,discount,locationid,processid,acqtypeid,unit,origin,upid,patronid)"
                    strSQL &= " values("
                    strSQL &= "lib_acqitem_seq.nextval"
                    strSQL &= "," & tempID & ""
                    strSQL &= "," & _media.PRICE & ""
                    strSQL &= "," & _media.NETPRICE & ""
                    strSQL &= "," & _media.DISCOUNT & ""
                    strSQL &= "," & _media.LOCATIONID & ""
                    strSQL &= "," & _media.PROCESSID & ""
                    strSQL &= "," & _media.CRTYPEID & ""
                    strSQL &= ",'" & Replace(_media.UNIT, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_media.ORIGIN, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_media.UPID, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_media.PATRONID, "'", "''") & "'"
                    strSQL &= ") returning acqitemid into :tempid"
                    Oracmd.Parameters.Clear()
                    Oracmd.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    Oracmd.CommandText = strSQL
                    Oracmd.ExecuteNonQuery()
                    AcqItemID = Oracmd.Parameters(":tempid").Value.ToString

                    'Thêm lịch sử mang từ
                    strSQL = Insert_ResourceHistory(AcqItemID, _media.CRTYPEID, "")
                    Oracmd.CommandText = strSQL
                    Oracmd.ExecuteNonQuery()

                    'Gán barcode
                    Dim uID As String = ""
                    Dim itemID As String = ""
                    If objItem.addItem(AcqItemID, AcqBibID, itemID, uID, Oracmd, bComplete, ItemModifyTime, ItemModifyDate, ServerDateTime(0), ServerDateTime(1), _media.LANGCODE, "") Then
                        'thêm cột mới
                        strSQL = "update lib_acqitem set itemid='" & itemID & "'"
                        strSQL &= " ,itemstatus=200"
                        strSQL &= " where acqitemid=" & AcqItemID
                        Oracmd.CommandText = strSQL
                        Oracmd.ExecuteNonQuery()

                        'BIBID của Acqbib chưa xử lý xong,với barcode nhiều bib có thể xử lý sau.
                        strSQL = "update lib_acqbib set bibid='" & AcqBibID & "'"
                        strSQL &= " ,repeatflag= " & _media.REPEATFLAG & " "
                        strSQL &= " ,repeatnote='" & Replace(_media.REPEATNOTE, "'", "''") & "'"
                        strSQL &= " where acqbibid=" & tempID
                        Oracmd.CommandText = strSQL
                        Oracmd.ExecuteNonQuery()
                    End If
                Next
                trans.Commit()
                cmd.CloseConn(conn)
                objItem.Add_Index(AcqBibID)
                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 35, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                cmd.CloseConn(conn)
            End Try
        End If
    End Function
    Public Function UpdateSuggestionBook(_book As AcqResourceType.Book, SGID As String) As Boolean
        Dim cmd As New DbExecute
        Dim conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        Dim Oracmd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim reader As Oracle.ManagedDataAccess.Client.OracleDataReader
        If cmd.OpenConn(conn) Then
            Oracmd = cmd.Conn.CreateCommand()
            trans = cmd.Conn.BeginTransaction
            Oracmd.Transaction = trans

            'Thông tin cơ bản
            Try
                strSQL = "update lib_acqsuggestion set"
                strSQL &= " sgtitle='" & Replace(_book.TITLE, "'", "''") & "'"
                strSQL &= " ,sgauthor='" & Replace(_book.AUTHOR, "'", "''") & "'"
                strSQL &= " ,sgisbn='" & Replace(_book.ISBN, "'", "''") & "'"
                strSQL &= " ,sgyear='" & Replace(_book.YEAR, "'", "''") & "'"
                strSQL &= " ,sgedition='" & Replace(_book.EDITION, "'", "''") & "'"
                strSQL &= " ,sgpublisher=" & _book.PUBLISHERID & ""
                strSQL &= ",sgprice=" & _book.PRICE & ""
                strSQL &= ",sgnetprice=" & _book.PRICE & ""
                strSQL &= " ,sgquantity=" & _book.QUANTITY & ""
                strSQL &= " ,langcode='" & Replace(_book.LANGCODE, "'", "''") & "'"
                strSQL &= " ,suggestuserid=" & _book.PATRONID & ""
                If _book.UPID <> "0" Then
                    strSQL &= " ,upid=" & _book.UPID & ""
                End If
                strSQL &= " ,mattypeid=" & _book.MATTYPEID & ""
                strSQL &= " ,unit='" & Replace(_book.UNIT, "'", "''") & "'"
                strSQL &= " ,prioid=" & _book.PRIOID & ""
                strSQL &= " ,sgreason='" & Replace(_book.REASON, "'", "''") & "'"
                strSQL &= " where sgid =" & SGID
                Oracmd.CommandText = strSQL
                Oracmd.ExecuteNonQuery()
                trans.Commit()
                cmd.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 36, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                cmd.CloseConn(Nothing)
            End Try
        End If
    End Function
    Public Function UpdateSuggestionMedia(_book As AcqResourceType.Media, SGID As String) As Boolean
        Dim cmd As New DbExecute
        Dim conn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        Dim Oracmd As Oracle.ManagedDataAccess.Client.OracleCommand
        Dim trans As Oracle.ManagedDataAccess.Client.OracleTransaction
        Dim reader As Oracle.ManagedDataAccess.Client.OracleDataReader
        If cmd.OpenConn(conn) Then
            Oracmd = cmd.Conn.CreateCommand()
            trans = cmd.Conn.BeginTransaction
            Oracmd.Transaction = trans

            'Thông tin cơ bản
            Try
                strSQL = "update lib_acqsuggestion set"
                strSQL &= " sgtitle='" & Replace(_book.TITLE, "'", "''") & "'"
                strSQL &= " ,sgauthor='" & Replace(_book.AUTHOR, "'", "''") & "'"
                strSQL &= " ,sgisbn='" & Replace(_book.ISBN, "'", "''") & "'"
                strSQL &= " ,sgyear='" & Replace(_book.YEAR, "'", "''") & "'"
                strSQL &= " ,sgedition='" & Replace(_book.EDITION, "'", "''") & "'"
                strSQL &= " ,sgpublisher=" & _book.PUBLISHERID & ""
                strSQL &= ",sgprice=" & _book.PRICE & ""
                strSQL &= ",sgnetprice=" & _book.PRICE & ""
                strSQL &= " ,sgquantity=" & _book.QUANTITY & ""
                strSQL &= " ,langcode='" & Replace(_book.LANGCODE, "'", "''") & "'"
                strSQL &= " ,suggestuserid=" & _book.PATRONID & ""
                strSQL &= " ,upid=" & _book.UPID & ""
                strSQL &= " ,mattypeid=" & _book.MATTYPEID & ""
                strSQL &= " ,unit='" & Replace(_book.UNIT, "'", "''") & "'"
                strSQL &= " ,prioid=" & _book.PRIOID & ""
                strSQL &= " ,sgreason='" & Replace(_book.REASON, "'", "''") & "'"

                'Thông tin thêm của tài liệu phương tiện
                strSQL &= " ,mediatype=" & _book.MEDIATYPE & ""
                strSQL &= " ,systemrequire='" & Replace(_book.SYSTEMREQUIRE, "'", "''") & "'"

                strSQL &= " where sgid =" & SGID
                Oracmd.CommandText = strSQL
                Oracmd.ExecuteNonQuery()
                trans.Commit()
                cmd.CloseConn(Nothing)
                Return True
            Catch ex As Exception
                trans.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 37, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                cmd.CloseConn(Nothing)
            End Try
        End If
    End Function
End Class
