' The EDB partial class writes acquisition records to Oracle: it updates rows in lib_acqedb
' together with their trial-order or renewal row, inserts a new lib_acqedb row with its
' creation-history row, builds the next lib_acqedbtrialorder key, and creates a trial order that
' claims a list of records. Each writing method opens its own DbExecute connection and runs every
' statement on one reused command inside a single transaction. On success it commits and returns
' True; on any exception it rolls back, shows a warning with a coded prefix and returns False. The
' methods share the strSQL member, and each one overwrites it before every statement.
' GenTrailDocID yields a value of the edbtrid form that CreateTrialOrder inserts as the trial
' order key.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Member
Imports Acquisition.AcqResourceType
Imports BelsaVik
Imports System.ServiceModel
Imports BelsaVik.Dates
Imports System.Xml.Serialization
Imports Acquisition.LibraryWebService
Imports Acquisition.ChartOfficer


Partial Public Class EDB

    '---------------------------------------------------------------------------
    '**** Update EDB
    Public Function UpdateEDB(ByVal _book As AcqResourceType.EDB, ByVal EDBID As String, ByVal type As String) As Boolean
        ' A fresh DbExecute per call means no connection or transaction is shared between these
        ' methods.
        Dim dbConn As New DbExecute
        Dim Cmd As OracleCommand
        Dim objDR As OracleDataReader
        Dim objT As OracleTransaction

        ' When OpenConn fails, no statement runs and the function falls through to the Boolean
        ' default, False.
        If dbConn.OpenConn Then
            Cmd = dbConn.Conn.CreateCommand
            objT = dbConn.Conn.BeginTransaction
            ' Binding the transaction to the command makes every ExecuteNonQuery below part of the
            ' same unit, so one Rollback undoes all of them.
            Cmd.Transaction = objT
            Try
                ' The type string picks the statement set, and only "update", "trial" and
                ' "renewal" run anything. Any other value executes nothing yet still commits and
                ' returns True.
                If type = "update" Then
                    '--------------------------------
                    'update lib_acqedb
                    strSQL = "update lib_acqedb set"
                    strSQL &= " edbtitle=:edbtitle" 'Title
                    strSQL &= " ,edbdescription=:edbdescription"
                    strSQL &= " ,edbvdid=:edbvdid"
                    strSQL &= " ,edblink=:edblink"
                    strSQL &= " ,edbreason=:edbreason" 'reason
                    strSQL &= " ,edbsuggestuserid=:edbsuggestuserid" ' suid
                    strSQL &= " ,edbprice=:edbprice"
                    strSQL &= " ,edbtrialstartdate=:edbtrialstartdate"
                    strSQL &= " ,edbtrialexpiredate=:edbtrialexpiredate"
                    strSQL &= " ,edbstatus=:edbstatus"
                    strSQL &= " ,edbtypeid=:edbtypeid"
                    strSQL &= " ,edblogo=:edblogo"
                    strSQL &= " where edbid =:edbid"
                    ' The command is reused for several statements, so old parameters are cleared
                    ' first. Oracle binds by position by default, so each Add must follow the
                    ' order of the placeholders in strSQL.
                    Cmd.Parameters.Clear()
                    ' Text fields pass through DbTextValue so that empty text is stored as NULL.
                    ' Ids, price and status are passed unchanged.
                    Cmd.Parameters.Add("edbtitle", DbTextValue(_book.ESGTITLE))
                    Cmd.Parameters.Add("edbdescription", DbTextValue(_book.ESGDESCRIPTION))
                    Cmd.Parameters.Add("edbvdid", _book.ESGVDID)
                    Cmd.Parameters.Add("edblink", DbTextValue(_book.ESGLINK))
                    Cmd.Parameters.Add("edbreason", DbTextValue(_book.ESGREASON))
                    Cmd.Parameters.Add("edbsuggestuserid", _book.SUGGESTUSERID)
                    Cmd.Parameters.Add("edbprice", _book.EDBPRICE)
                    Cmd.Parameters.Add("edbtrialstartdate", DbTextValue(_book.EDBTRIALSTARTDATE))
                    Cmd.Parameters.Add("edbtrialexpiredate", DbTextValue(_book.EDBTRIALEXPIREDATE))
                    Cmd.Parameters.Add("edbstatus", _book.ESGSTATUS)
                    Cmd.Parameters.Add("edbtypeid", _book.EDBTYPEID)
                    Cmd.Parameters.Add("edblogo", DbTextValue(_book.EDBLOGO))
                    Cmd.Parameters.Add("edbid", EDBID)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                ElseIf type = "trial" Then 'ข้อมูลทดลอง
                    '--------------------------------
                    'update lib_acqedb
                    strSQL = "update lib_acqedb set"
                    ' Unlike the "update" branch, this statement leaves out edbsuggestuserid, so a
                    ' trial edit keeps the stored suggesting user.
                    strSQL &= " edbtitle=:edbtitle" 'Title
                    strSQL &= " ,edbdescription=:edbdescription"
                    strSQL &= " ,edbvdid=:edbvdid"
                    strSQL &= " ,edblink=:edblink"
                    strSQL &= " ,edbreason=:edbreason" 'reason
                    strSQL &= " ,edbprice=:edbprice"
                    strSQL &= " ,edbtrialstartdate=:edbtrialstartdate"
                    strSQL &= " ,edbtrialexpiredate=:edbtrialexpiredate"
                    strSQL &= " ,edbstatus=:edbstatus"
                    strSQL &= " ,edbtypeid=:edbtypeid"
                    strSQL &= " ,edblogo=:edblogo"
                    strSQL &= " where edbid =:edbid"
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add("edbtitle", DbTextValue(_book.ESGTITLE))
                    Cmd.Parameters.Add("edbdescription", DbTextValue(_book.ESGDESCRIPTION))
                    Cmd.Parameters.Add("edbvdid", _book.ESGVDID)
                    Cmd.Parameters.Add("edblink", DbTextValue(_book.ESGLINK))
                    Cmd.Parameters.Add("edbreason", DbTextValue(_book.ESGREASON))
                    Cmd.Parameters.Add("edbprice", _book.EDBPRICE)
                    Cmd.Parameters.Add("edbtrialstartdate", DbTextValue(_book.EDBTRIALSTARTDATE))
                    Cmd.Parameters.Add("edbtrialexpiredate", DbTextValue(_book.EDBTRIALEXPIREDATE))
                    Cmd.Parameters.Add("edbstatus", _book.ESGSTATUS)
                    Cmd.Parameters.Add("edbtypeid", _book.EDBTYPEID)
                    Cmd.Parameters.Add("edblogo", DbTextValue(_book.EDBLOGO))
                    Cmd.Parameters.Add("edbid", EDBID)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    'update lib_acqedbtrialorder
                    strSQL = "update lib_acqedbtrialorder set edbtrstatus=:edbtrstatus"
                    ' The trial order gets the same status value as the lib_acqedb row, which
                    ' keeps the two tables in step.
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add("edbtrstatus", _book.ESGSTATUS)
                    ' The rejection reason is written only when it is non-empty. VB treats Nothing
                    ' as "" here, so a Nothing or empty reason leaves the stored column unchanged
                    ' instead of clearing it. The optional parameter is added between status and
                    ' id, which matches its position in the SQL.
                    If _book.EDBTRNOAPVREASON <> "" Then
                        strSQL &= " ,edbtrnoapvreason=:edbtrnoapvreason"
                        Cmd.Parameters.Add("edbtrnoapvreason", DbTextValue(_book.EDBTRNOAPVREASON))
                    End If
                    strSQL &= " where edbtrid=:edbtrid"
                    Cmd.Parameters.Add("edbtrid", _book.EDBTRID)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                ElseIf type = "renewal" Then '部份数据续订
                    '----------update data
                    strSQL = "update lib_acqedb set"
                    strSQL &= " edbtitle=:edbtitle" 'Title
                    strSQL &= " ,edbdescription=:edbdescription"
                    strSQL &= " ,edbvdid=:edbvdid"
                    strSQL &= " ,edblink=:edblink"
                    strSQL &= " ,edbreason=:edbreason" 'reason
                    strSQL &= " ,edbprice=:edbprice"
                    ' Renewal writes the book's trial start and expire values into the main
                    ' edbstartdate and edbexpiredate columns, not into the trial columns.
                    strSQL &= " ,edbstartdate=:edbstartdate"
                    strSQL &= " ,edbexpiredate=:edbexpiredate"
                    strSQL &= " ,edbstatus=:edbstatus"
                    strSQL &= " ,edbtypeid=:edbtypeid"
                    strSQL &= " ,edblogo=:edblogo"
                    strSQL &= " where edbid =:edbid"
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add("edbtitle", DbTextValue(_book.ESGTITLE))
                    Cmd.Parameters.Add("edbdescription", DbTextValue(_book.ESGDESCRIPTION))
                    Cmd.Parameters.Add("edbvdid", _book.ESGVDID)
                    Cmd.Parameters.Add("edblink", DbTextValue(_book.ESGLINK))
                    Cmd.Parameters.Add("edbreason", DbTextValue(_book.ESGREASON))
                    Cmd.Parameters.Add("edbprice", _book.EDBPRICE)
                    Cmd.Parameters.Add("edbstartdate", DbTextValue(_book.EDBTRIALSTARTDATE))
                    Cmd.Parameters.Add("edbexpiredate", DbTextValue(_book.EDBTRIALEXPIREDATE))
                    Cmd.Parameters.Add("edbstatus", _book.ESGSTATUS)
                    Cmd.Parameters.Add("edbtypeid", _book.EDBTYPEID)
                    Cmd.Parameters.Add("edblogo", DbTextValue(_book.EDBLOGO))
                    Cmd.Parameters.Add("edbid", EDBID)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                    'update lib_acqedbrenewal
                    strSQL = "update lib_acqedbrenewal set edbrnstatus=:edbrnstatus"
                    strSQL &= " where edbrnid=:edbrnid"
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add("edbrnstatus", _book.ESGSTATUS)
                    Cmd.Parameters.Add("edbrnid", _book.EDBRNID)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                End If
                ' Commit comes only after every statement in the chosen branch has succeeded. If
                ' the second update throws, the first one is rolled back as well.
                objT.Commit()
                dbConn.CloseConn()
                Return True
            Catch ex As Exception
                objT.Rollback()
                ' The message prefix joins "06", formId, this method's number and 1, followed by
                ' the exception text.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 106, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                ' Finally closes the connection on both the success and the failure path, even
                ' after the earlier CloseConn.
                dbConn.CloseConn()
            End Try
        End If
    End Function
    '------------------------------------------------------------------------------
    '**** Insert EDB
    Public Function InsertEDBForApvTrial(ByVal _book As AcqResourceType.EDB) As Boolean
        Dim dbConn As New DbExecute
        Dim Cmd As OracleCommand
        Dim objT As OracleTransaction
        Dim objDR As OracleDataReader
        Dim EDBID As String
        Dim CREATEDATE As String
        Dim CREATETIME As String
        ' The date, as an eight-character yyyyMMdd string, and the time are read from the server
        ' before the transaction begins. The history row therefore records server time, not client
        ' time.
        CREATEDATE = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        CREATETIME = objClass.GetServerTime
        EDBID = ""
        If dbConn.OpenConn Then
            Cmd = dbConn.Conn.CreateCommand
            objT = dbConn.Conn.BeginTransaction
            Cmd.Transaction = objT

            Try
                ' The new key comes from lib_acqedb_seq.nextval, and the RETURNING clause hands it
                ' back through :tempid. The caller never supplies an id.
                strSQL = "insert into lib_acqedb(edbid,edbtitle,edbdescription,edbvdid,edblink,edbstatus," & _
                    "edbsuggestuserid,edbrepeatflag,edbrepeatnote,edborigin,edbreason)"
                strSQL &= " values("
                strSQL &= "lib_acqedb_seq.nextval" 'edbid
                strSQL &= ",:edbtitle" 'Title
                strSQL &= ",:edbdescription" 'description
                strSQL &= ",:edbvdid"
                strSQL &= ",:edblink"
                strSQL &= ",:edbstatus"
                strSQL &= ",:edbsuggestuserid" ' suid
                strSQL &= ",:edbrepeatflag"
                strSQL &= ",:edbrepeatnote"
                strSQL &= ",:edborigin"
                strSQL &= ",:edbreason"
                strSQL &= ") returning edbid into :tempid"

                Cmd.Parameters.Clear()
                Cmd.Parameters.Add("edbtitle", DbTextValue(_book.ESGTITLE))
                Cmd.Parameters.Add("edbdescription", DbTextValue(_book.ESGDESCRIPTION))
                Cmd.Parameters.Add("edbvdid", _book.ESGVDID)
                Cmd.Parameters.Add("edblink", DbTextValue(_book.ESGLINK))
                Cmd.Parameters.Add("edbstatus", _book.ESGSTATUS)
                Cmd.Parameters.Add("edbsuggestuserid", _book.SUGGESTUSERID)
                Cmd.Parameters.Add("edbrepeatflag", _book.ESGREPEATFLAG)
                Cmd.Parameters.Add("edbrepeatnote", DbTextValue(_book.ESGREPEATNOTE))
                Cmd.Parameters.Add("edborigin", DbTextValue(_book.ESGORIGIN))
                Cmd.Parameters.Add("edbreason", DbTextValue(_book.ESGREASON))
                ' The output parameter is added last because :tempid is the last placeholder under
                ' positional binding. Int32 is the type the returned key is read as.
                Dim objParam As OracleParameter = Cmd.Parameters.Add(":tempid", OracleDbType.Int32)
                objParam.Direction = ParameterDirection.ReturnValue
                Cmd.CommandText = strSQL
                Cmd.ExecuteNonQuery()
                ' The returned key is read only after ExecuteNonQuery, turned into a string, and
                ' then bound as edbid for the history insert in the same transaction.
                EDBID = Cmd.Parameters(":tempid").Value.ToString

                'insert lib_acqedbcreatehistory
                strSQL = "insert into lib_acqedbcreatehistory(edbid,edbcreatedate,edbcreatetime,officerid)"
                strSQL &= " values("
                strSQL &= ":edbid"
                ' Date and time go into the SQL as quoted literals, while the officer column takes
                ' Users.UserID unquoted. Only edbid is bound as a parameter.
                strSQL &= ",'" & CREATEDATE & "'"
                strSQL &= ",'" & CREATETIME & "'"
                strSQL &= "," & Users.UserID & ""
                strSQL &= ")"
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add("edbid", EDBID)
                Cmd.CommandText = strSQL
                Cmd.ExecuteNonQuery()

                objT.Commit()
                dbConn.CloseConn()
                Return True
            Catch ex As Exception
                objT.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 107, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbConn.CloseConn()
            End Try
        End If
    End Function

    '-----------------------------------------------------------------------
    Public Function GenTrailDocID() As String
        Dim dbConn As New DbExecute
        Dim ID, BudgetYear As String
        Dim Policy As Policy
        ID = ""
        BudgetYear = ""
        Policy = New Policy()
        ' nvl turns an empty table into 0, so ID is the largest edbtrid or "0".
        strSQL = "select nvl(max(edbtrid),0) from lib_acqedbtrialorder"
        ID = dbConn.GetResult(strSQL)
        BudgetYear = Policy.QueryCurBudgetYear()
        If BudgetYear <> "" Then
            ' Only the third and fourth characters of the budget year are kept as the key prefix.
            ' The year must therefore have at least four characters.
            BudgetYear = BudgetYear.Substring(2, 2)

            If Not IsDBNull(ID) Then
                ' Example with year prefix "66": a maximum of 660012 becomes 660013, which keeps
                ' prefix 66 and is returned. If the prefix were "67", the mismatch resets the
                ' result to 670001.
                If CInt(ID) > 0 Then
                    ID = CStr(CInt(ID) + 1)
                    ' Mid is 1-based, so Mid(ID, 1, 2) is the first two digits of the incremented
                    ' key. A year change is detected by comparing them with the budget year
                    ' prefix.
                    If Mid(ID, 1, 2) <> BudgetYear Then 'ต้อง 0001
                        ID = BudgetYear & "0001"
                    End If
                Else
                    ' With no existing trial order, numbering starts at the year prefix followed
                    ' by 0001.
                    ID = BudgetYear & "0001"
                End If
            Else
                ID = BudgetYear & "0001"
            End If
            Return ID

        Else
            ' Without a current budget year, no key is built and the empty string tells the caller
            ' so.
            Return ""
        End If
    End Function

    '-----------------------------------------------------------------------------
    Public Function CreateTrialOrder(ByVal edbid As String, ByVal edbtrid As String, ByVal docnumber As String, ByVal docdate As String, ByVal sUserID As String) As Boolean
        Dim CREATEDATE As String
        Dim CREATETIME As String

        ' Order date and time come from the server clock, as in InsertEDBForApvTrial.
        CREATEDATE = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        CREATETIME = objClass.GetServerTime

        Dim dbConn As New DbExecute
        Dim Cmd As OracleCommand
        Dim objT As OracleTransaction
        Dim objDR As OracleDataReader

        If dbConn.OpenConn Then
            Cmd = dbConn.Conn.CreateCommand
            objT = dbConn.Conn.BeginTransaction
            Cmd.Transaction = objT
            Try
                'insert lib_acqedbtrialorder
                strSQL = "insert into lib_acqedbtrialorder(edbtrid,edbtrnumber,edbtrorderdate,edbtrordertime," & _
                    "edbtrstatus,edbtrdocdate,edbtrapprover,officerid)"
                strSQL &= " values("
                strSQL &= ":edbtrid"
                strSQL &= ",:edbtrnumber"
                strSQL &= ",'" & CREATEDATE & "'"
                strSQL &= ",'" & CREATETIME & "'"
                strSQL &= ",201"
                strSQL &= ",:edbtrdocdate"
                strSQL &= ",:edbtrapprover"
                strSQL &= "," & Users.UserID & ""
                strSQL &= ") "
                Cmd.Parameters.Clear()
                Cmd.Parameters.Add("edbtrid", edbtrid)
                Cmd.Parameters.Add("edbtrnumber", DbTextValue(docnumber))
                Cmd.Parameters.Add("edbtrdocdate", DbTextValue(docdate))
                Cmd.Parameters.Add("edbtrapprover", sUserID)
                Cmd.CommandText = strSQL
                Cmd.ExecuteNonQuery()

                'update lib_acqedb
                Dim edbIdList As String() = edbid.Split(","c)
                Dim edbIdNames(edbIdList.Length - 1) As String
                strSQL = "update lib_acqedb set edbtrid=:edbtrid,edbstatus=201"
                Cmd.Parameters.Clear()
                ' edbtrid is added before the list parameters because it comes first in the
                ' statement under positional binding.
                Cmd.Parameters.Add("edbtrid", edbtrid)
                For i As Integer = 0 To edbIdList.Length - 1
                    edbIdNames(i) = ":edbid" & i
                    ' Surrounding spaces and single quotes are trimmed, so quoted and unquoted
                    ' lists bind the same bare values.
                    Cmd.Parameters.Add("edbid" & i, edbIdList(i).Trim(" "c, "'"c))
                Next
                strSQL &= " where edbid in(" & String.Join(",", edbIdNames) & ")"
                Cmd.CommandText = strSQL
                Cmd.ExecuteNonQuery()


                ' The trial order insert and the record update commit together. If the update
                ' fails, no orphan trial order row remains.
                objT.Commit()
                dbConn.CloseConn()
                Return True
            Catch ex As Exception
                objT.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 108, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                dbConn.CloseConn()
            End Try
        End If
    End Function

    'An empty text is stored as NULL, as Oracle does with ''
    Private Shared Function DbTextValue(ByVal value As String) As Object
        ' Returning Object lets one Parameters.Add call take either the string or DBNull.Value.
        ' Both Nothing and "" count as empty.
        If String.IsNullOrEmpty(value) Then
            Return DBNull.Value
        End If
        Return value
    End Function

End Class
