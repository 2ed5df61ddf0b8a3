' Allocates financial invoice numbers and records invoice headers. GenInvoice draws a code from
' the GETFININVOICECODE stored procedure through GetINVCode, prefixes it with a two-letter tag for
' the invoice type, then inserts the header row stamped with server date, time, location and
' officer. Failures show up as an emptied InvoiceCode and in ErrMsg, while getInvoiceData reads a
' stored invoice back with its transactions, people, type and location.
Imports OracleClient = Oracle.ManagedDataAccess.Client
Imports Circulation.CirDeposit

Public Class CirPTFinInvoice
    Dim strSQL As String
    Dim fintypeid As PTFinType
    Const formID As Integer = 21

    ''' <summary>
    ''' Holds the last failure text from GenInvoice or GetINVCode; nothing in this class resets it,
    ''' so it may describe an earlier call.
    ''' </summary>
    Private _error As String
    Friend ReadOnly Property ErrMsg() As String
        Get
            Return _error
        End Get
    End Property

    Public Sub GenInvoice(ByVal typeid As Integer, ByRef InvoiceCode As String, ByRef InvoiceShowCode As String)
        ' The server time in "yyyyMMdd hh24miss" splits on the space into a date part at index 0
        ' and a time part at index 1, stored in separate columns below.
        Dim fidate As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        InvoiceCode = GetINVCode()

        ' An empty code means GetINVCode failed or could not connect; InvoiceShowCode is then left
        ' as the caller passed it.
        If InvoiceCode = "" Then
            Exit Sub
        Else
            Dim strtypeid As String = ""
            ' Types outside 1 to 8 get no prefix, so the show code equals the bare code; type 3
            ' with code 000123 gives CL000123.
            Select Case typeid
                Case 1 : strtypeid = "RF"
                Case 2 : strtypeid = "RD"
                Case 3 : strtypeid = "CL"
                Case 4 : strtypeid = "IP"
                Case 5 : strtypeid = "IR"
                Case 6 : strtypeid = "PF"
                Case 7 : strtypeid = "PL"
                Case 8 : strtypeid = "PD"
            End Select

            InvoiceShowCode = strtypeid & InvoiceCode

            strSQL = "insert into lib_ptfininvoice (fininvoicecode, fidate, fitime, fiinvoiceshowcode, locationid, officerid, fttypeid) "
            strSQL &= " values( :fininvoicecode, :fidate, :fitime, "
            strSQL &= " :fiinvoiceshowcode, :locationid, "
            strSQL &= " :officerid, :fttypeid)"

            Dim param(6) As BelsaVik.Database.SQLParam
            param(0) = New BelsaVik.Database.SQLParam(":fininvoicecode", InvoiceCode, OracleClient.OracleDbType.Varchar2, 100)
            param(1) = New BelsaVik.Database.SQLParam(":fidate", fidate(0), OracleClient.OracleDbType.Varchar2, 100)
            param(2) = New BelsaVik.Database.SQLParam(":fitime", fidate(1), OracleClient.OracleDbType.Varchar2, 100)
            param(3) = New BelsaVik.Database.SQLParam(":fiinvoiceshowcode", InvoiceShowCode, OracleClient.OracleDbType.Varchar2, 100)
            param(4) = New BelsaVik.Database.SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID, OracleClient.OracleDbType.Varchar2, 100)
            param(5) = New BelsaVik.Database.SQLParam(":officerid", UserOfficer, OracleClient.OracleDbType.Varchar2, 100)
            param(6) = New BelsaVik.Database.SQLParam(":fttypeid", typeid.ToString, OracleClient.OracleDbType.Varchar2, 100)


            ' The insert runs on its own connection after GetINVCode has already committed, and
            ' callers should test InvoiceCode, which is emptied on failure, rather than
            ' InvoiceShowCode, which is not.
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(strSQL, param)
            If db.GetError <> "" Then
                _error = db.GetError
                InvoiceCode = ""
            End If
        End If
    End Sub

    Private Function GetINVCode() As String
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        With db
            If .OpenConn Then
                Dim comm As OracleClient.OracleCommand = db.Conn.CreateCommand
                ' The procedure call runs inside a transaction that is committed right after the
                ' output is read and rolled back if the call throws.
                Dim oraTran As OracleClient.OracleTransaction = db.Conn.BeginTransaction
                comm.Transaction = oraTran

                Try
                    comm.CommandText = "GETFININVOICECODE"
                    comm.CommandType = System.Data.CommandType.StoredProcedure

                    comm.CreateParameter()
                    ' The code comes back through this 20-character output parameter, not a result
                    ' set; ExecuteScalar only runs the procedure.
                    comm.Parameters.Add("invoicecode", OracleClient.OracleDbType.Varchar2, 20, "", ParameterDirection.Output)

                    comm.ExecuteScalar()

                    result = comm.Parameters("invoicecode").Value.ToString
                    comm.Dispose()
                    oraTran.Commit()

                    db.CloseConn()

                Catch ex As Exception
                    _error = ex.Message
                    oraTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", formID, 2, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Finally
                    comm.Dispose()
                    db.CloseConn()
                End Try
            End If
        End With

        Return result

    End Function

    Public Shared Function getInvoiceData(ByVal invoicecode As String) As DataTable
        Dim str As String = ""
        ' Left joins keep the invoice row even with no transaction, user or officer behind it; an
        ' invoice with several transactions yields one row per transaction.
        str = " select i.fininvoicecode, fiinvoiceshowcode , t.FTFUNDTRANSAC, "
        str &= " ft.FTTYPENAME, fm.fnamethai || ' ' || fm.lnamethai officername, m.fnamethai || ' ' || m.lnamethai patron ,l.LOCATIONNAMETHAI,u.CURRENTDEPOSIT,"
        ' The stored yyyyMMdd date is rebuilt as dd/MM/yyyy and the hhmmss time as hh:mm:ss.
        str &= " substr(i.fidate,7,2)||'/'|| substr(i.fidate,5,2)||'/'||substr(i.fidate,1,4) AS fidate, "
        str &= " substr(i.fitime,1,2)||':'|| substr(i.fitime,3,2)||':'||substr(i.fitime,5,2) AS fitime"
        str &= " from lib_ptfininvoice i "
        str &= " left join lib_ptfintransaction t on i.FININVOICECODE = t.FININVOICECODE "
        str &= " left join lib_ptuser u on t.userid = u.userid "
        str &= " left join lib_ptmember m on u.memberid = m.memberid "
        str &= " left join lib_ptofficer f on i.officerid = f.officerid "
        str &= " left join lib_ptmember fm on f.memberid = fm.memberid "
        str &= " left join lib_ptfintype ft on i.FTTYPEID = ft.FTTYPEID"
        str &= " left join lib_location l on i.locationid = l.locationid "
        str &= " where i.FININVOICECODE = :invcode"

        Dim db As New BelsaVik.Database.DbExecute
        Dim dt As DataTable = db.GetRows(str, New BelsaVik.Database.SQLParam() {New BelsaVik.Database.SQLParam(":invcode", invoicecode, OracleClient.OracleDbType.Varchar2, 100)})

        ' Returns Nothing, not an empty table, on a database error, so callers must check for it.
        If db.GetError <> "" Then
            Return Nothing
        End If

        Return dt
    End Function

End Class
