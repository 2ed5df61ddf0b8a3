' Maintains rows of lib_ptposition (Thai and English names, description, line id and status)
' through the DbExecute helper, with one row held in the public fields. GetPosition, called
' directly or from the key constructor, copies a row into the fields. SetPosition inserts the
' fields as a new row, and UpdatePosition writes them to the row whose key PositionID returns.
' Shared methods list positions and soft-delete one or many by setting their status to 0; the list
' form runs in one transaction. Errors appear in a message box coded 01.124.<method number>.<1 for
' a database error, 2 for an exception>, and the method yields False or Nothing instead of an
' exception.
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public Class Position

    ''' <summary>
    ''' Second part of each error code; for example, a failed update query shows 01.124.4.1.
    ''' </summary>
    Const FormID As Integer = 124

    ''' <summary>
    ''' Integer key filled by GetPosition and read through PositionID. It stays 0 until a row is
    ''' loaded.
    ''' </summary>
    Private POSITIONID_ As Integer
    Public NAMETH As String
    Public NAMEEN As String
    Public DESCRIPTION As String
    Public LineID As Integer
    Public Statusid As Integer
    ''' <summary>
    ''' Scratch buffer for the statement each instance method builds; it is reassigned at the start
    ''' of each method.
    ''' </summary>
    Private strSQL As String = ""


    Sub New()

    End Sub

    ''' <summary>
    ''' Loads the position with this key. The Boolean result is ignored, so after a failure or a
    ''' missing row the fields keep their defaults.
    ''' </summary>
    Sub New(ByVal keyid As String)
        GetPosition(keyid)
    End Sub

    ''' <summary>
    ''' Exposes the key as text, so an object that was never loaded returns "0", which is the id
    ''' GetAllPosition leaves out.
    ''' </summary>
    Public ReadOnly Property PositionID() As String
        Get
            Return POSITIONID_.ToString
        End Get
    End Property
    ''' <summary>
    ''' Lists positions other than id 0, ordered by Thai name. It returns Nothing on failure, so
    ''' callers need a Nothing check.
    ''' </summary>
    Public Shared Function GetAllPosition() As DataTable
        Dim ds As DataTable
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Dim db As New BelsaVik.Database.DbExecute
        Try
            Dim strSQL As String = "select positionid, positionnamethai, positionnameeng, positiondescript, lineid, positionstatus from lib_ptposition where positionid <> 0 order by positionnamethai"
            ds = db.GetRows(strSQL)
            ' A non-empty GetError means DbExecute caught a database error itself instead of
            ' throwing one.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try

        Return ds
    End Function


    Public Function GetPosition(Optional val As String = "") As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Dim dt As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            ' Both branches share this select. The where clause is added only when a key is given;
            ' otherwise the whole table is read and its first returned row is kept.
            strSQL = "select positionid, positionnamethai, positionnameeng, positiondescript, lineid, positionstatus from lib_ptposition"
            If val <> "" Then
                strSQL &= " where positionid = :positionid"
                Params = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":positionid", val, OracleClient.OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, Params)
            Else
                dt = db.GetRows(strSQL)
            End If
            ' Database errors arrive here through GetError and are coded 2.1; exceptions reach the
            ' Catch and are coded 2.2.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' An empty result is not treated as a failure: the fields are left unchanged and True
            ' is returned.
            If dt.Rows.Count > 0 Then
                POSITIONID_ = dt.Rows(0)("positionid").ToString
                NAMETH = dt.Rows(0)("positionnamethai").ToString
                NAMEEN = dt.Rows(0)("positionnameeng").ToString
                DESCRIPTION = dt.Rows(0)("positiondescript").ToString
                LineID = dt.Rows(0)("lineid")
                Statusid = dt.Rows(0)("positionstatus")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Adds the fields as a new row, with the key drawn from lib_ptposition_seq.nextval. The
    ''' generated id is not read back, so PositionID keeps its previous value.
    ''' </summary>
    Public Function SetPosition() As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            strSQL = "insert into lib_ptposition("
            strSQL &= " positionid, positionnamethai, positionnameeng,"
            strSQL &= " positiondescript, lineid, positionstatus)"
            strSQL &= " values( lib_ptposition_seq.nextval, :positionnamethai, :positionnameeng,"
            strSQL &= " :positiondescript, :lineid, :positionstatus)"
            ' Each value is bound as Varchar2 text of size 100, including LineID and Statusid; for
            ' example, LineID 5 is sent as "5".
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":positionnamethai", NAMETH, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionnameeng", NAMEEN, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positiondescript", DESCRIPTION, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":lineid", LineID.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionstatus", Statusid.ToString, OracleClient.OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(strSQL, Params)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Rewrites all five data columns of the row named by PositionID. On an object that was never
    ''' loaded, that key is "0".
    ''' </summary>
    Public Function UpdatePosition() As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            strSQL = "update lib_ptposition set "
            strSQL &= " positionnamethai = :positionnamethai,"
            strSQL &= " positionnameeng = :positionnameeng,"
            strSQL &= " positiondescript = :positiondescript,"
            strSQL &= " lineid = :lineid,"
            strSQL &= " positionstatus = :positionstatus "
            strSQL &= " where positionid = :positionid"
            ' The parameters follow the placeholder order of the statement, with the key last to
            ' match the where clause.
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":positionnamethai", NAMETH, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionnameeng", NAMEEN, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positiondescript", DESCRIPTION, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":lineid", LineID.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionstatus", Statusid.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionid", PositionID.ToString, OracleClient.OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(strSQL, Params)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Soft delete: only positionstatus changes, to 0, and the row remains.
    ''' </summary>
    Public Shared Function DeletePosition(val As String) As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            Dim strSQL As String
            strSQL = "update lib_ptposition set positionstatus = :status"
            strSQL &= " where positionid = :positionid"
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":status", "0", OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":positionid", val, OracleClient.OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(strSQL, Params)
            ' A missing id matches no row; that alone does not fill GetError here.
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Marks every listed position inactive in one transaction. An empty list still commits and
    ''' returns True.
    ''' </summary>
    Public Shared Function DeletePosition(ByVal lstval As List(Of String)) As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Dim result As Boolean = False
        Dim strSQL As String
        Dim db As New BelsaVik.Database.DbExecute
        With db
            Dim conn As OracleClient.OracleConnection = Nothing
            If .OpenConn(conn) Then
                Dim cmd As OracleClient.OracleCommand = db.Conn.CreateCommand()
                Dim tran As OracleClient.OracleTransaction = db.Conn.BeginTransaction()
                cmd.Transaction = tran
                Try
                    strSQL = "update lib_ptposition set positionstatus = :status"
                    strSQL &= " where positionid = :positionid"
                    For Each val As String In lstval
                        ' The parameters are cleared each pass and added in placeholder order,
                        ' since OracleCommand binds by position unless BindByName is set.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":status", "0")
                        cmd.Parameters.Add(":positionid", val)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    Next
                    tran.Commit()
                    result = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    result = False
                    ' Rolling back reverses the updates already made for earlier ids, so a failure
                    ' on one id leaves every listed position unchanged.
                    tran.Rollback()
                Finally
                    ' Closes the connection after either Commit or Rollback.
                    db.CloseConn(Nothing)
                End Try
            Else
                ' The connection could not be opened, so nothing was changed; GetError supplies
                ' the reason shown under code 01.124.6.2.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
            End If
        End With
        Return result
    End Function
End Class
