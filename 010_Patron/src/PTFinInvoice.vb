Imports BelsaVik.Database

''' <summary>
''' The receipt (lib_ptfininvoice) of a deposit transaction: its code from the database routine
''' GETFININVOICECODE, shown with a prefix for its kind (RF top-up, RD refund, CL cancel, ...).
''' </summary>
Public Class PTFinInvoice
    Private Const formID As Integer = 21
    Private _error As String = ""

    Friend ReadOnly Property ErrMsg() As String
        Get
            Return _error
        End Get
    End Property

    ''' <summary>InvoiceCode comes back empty when no code was had or the receipt was not written.</summary>
    Public Sub GenInvoice(ByVal typeid As Integer, ByRef InvoiceCode As String, ByRef InvoiceShowCode As String)
        Dim fidate As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        InvoiceCode = GetINVCode()
        If InvoiceCode = "" Then Exit Sub
        Dim prefixes() As String = {"", "RF", "RD", "CL", "IP", "IR", "PF", "PL", "PD"}
        InvoiceShowCode = If(typeid >= 1 AndAlso typeid <= 8, prefixes(typeid), "") & InvoiceCode

        Dim sql As String = "insert into lib_ptfininvoice (fininvoicecode, fidate, fitime, fiinvoiceshowcode, locationid, officerid, fttypeid)"
        sql &= " values (:fininvoicecode, :fidate, :fitime, :fiinvoiceshowcode, :locationid, :officerid, :fttypeid)"
        Dim db As New DbExecute
        db.Execute(sql, {New SQLParam(":fininvoicecode", InvoiceCode), New SQLParam(":fidate", fidate(0)), New SQLParam(":fitime", fidate(1)),
                         New SQLParam(":fiinvoiceshowcode", InvoiceShowCode), New SQLParam(":locationid", BelsaVik.Library.LibConfig.LocationID),
                         New SQLParam(":officerid", PtMod.OfficerID), New SQLParam(":fttypeid", typeid.ToString)})
        If db.GetError <> "" Then
            _error = db.GetError
            InvoiceCode = ""
        End If
    End Sub

    Private Function GetINVCode() As String
        Dim db As New DbExecute
        If Not db.OpenConn Then
            _error = db.GetError
            Return ""
        End If
        Try
            Dim comm As New OracleCommand("GETFININVOICECODE", db.Conn)
            comm.CommandType = CommandType.StoredProcedure
            comm.Parameters.Add("invoicecode", OracleDbType.Varchar2, 20, "", ParameterDirection.Output)
            comm.ExecuteNonQuery()
            Return comm.Parameters("invoicecode").Value.ToString
        Catch ex As Exception
            _error = ex.Message
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "08", formID, 1, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        Finally
            db.CloseConn()
        End Try
    End Function
End Class
