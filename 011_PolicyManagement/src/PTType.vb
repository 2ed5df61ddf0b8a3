' Reads, adds, edits and soft-deletes rows of the lib_pttype table through the DbExecute helper,
' and holds one row's values in the public fields. A caller either loads a row with GetPTType
' (directly or through the key constructor), which fills TypeID and the name, status and group
' fields, or fills the fields itself. SetPTType then inserts those fields as a new row, and
' UpdatePTType writes them back to the row that TypeID names. The shared methods list rows and
' mark one or many ids inactive by setting their status to 0; the list form runs inside a single
' transaction. Failures are shown in a message box coded 01.123.<method number>.<1 for a database
' error, 2 for an exception>, and the method returns False or Nothing instead of throwing.
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public Class PTType

    ''' <summary>
    ''' Second part of every error code, so 123 marks messages from this class; for example, a
    ''' database error from the insert reads 01.123.3.1.
    ''' </summary>
    Const FormID As Integer = 123

    ''' <summary>
    ''' Set only by GetPTType; UpdatePTType uses it as the key of the row to change.
    ''' </summary>
    Private TypeID As String
    Public NameTH As String
    Public NameEN As String
    Public Statusid As Integer
    Public PTGID As Integer
    Public ddstatus As Boolean
    Public maxdelivery As String
    ''' <summary>
    ''' Scratch buffer shared by the instance methods for the statement each one builds; every
    ''' method reassigns it before use, so no text carries over between calls.
    ''' </summary>
    Private strSQL As String = ""


    Sub New()

    End Sub

    ''' <summary>
    ''' Loads the row with this key. The Boolean result is dropped, so a failed or empty lookup
    ''' leaves the fields at their defaults, apart from any message box shown.
    ''' </summary>
    Sub New(ByVal keyid As String)
        GetPTType(keyid)
    End Sub

    Public ReadOnly Property PTTypeID() As String
        Get
            Return TypeID
        End Get
    End Property
    ''' <summary>
    ''' Returns every type except id 0, ordered by Thai name. It returns Nothing after a failure, so
    ''' callers must test for Nothing before using the table.
    ''' </summary>
    Public Shared Function GetAllPTType() As DataTable
        Dim ds As DataTable
        Dim Params As BelsaVik.Database.SQLParam() = Nothing

        Try
            Dim strSQL As String = "select  pttypeid, pttypenamethai, pttypenameeng, pttypestatus, ptgid from lib_pttype where pttypeid <> 0 order by pttypenamethai"
            Dim db As New BelsaVik.Database.DbExecute
            ds = db.GetRows(strSQL)
            ' DbExecute reports database errors through GetError rather than by throwing; any
            ' non-empty text means the query failed.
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

    Public Function GetPTType(Optional val As String = "") As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Dim dt As DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            ' With a key, the row is looked up through a bound :pttypeid parameter. With no key,
            ' the whole table is read and only the first returned row is kept below, in whatever
            ' order the database returns it.
            If val <> "" Then
                strSQL = "select lib_pttype.pttypeid, pttypenamethai, pttypenameeng, pttypestatus, ptgid from lib_pttype"
                strSQL &= " where lib_pttype.pttypeid = :pttypeid"
                Params = New BelsaVik.Database.SQLParam() {
                New BelsaVik.Database.SQLParam(":pttypeid", val, OracleClient.OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, Params)
            Else
                strSQL = "select  pttypeid, pttypenamethai, pttypenameeng, pttypestatus, ptgid from lib_pttype"
                dt = db.GetRows(strSQL)
            End If
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Finding no row is not an error: the fields keep their previous values and the method
            ' still returns True.
            If dt.Rows.Count > 0 Then
                TypeID = dt.Rows(0)("pttypeid").ToString
                NameTH = dt.Rows(0)("pttypenamethai").ToString
                NameEN = dt.Rows(0)("pttypenameeng").ToString
                Statusid = CInt(dt.Rows(0)("pttypestatus"))
                PTGID = CInt(dt.Rows(0)("ptgid"))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts the current field values as a new row whose id comes from lib_pttype_seq. The new id
    ''' is not read back, so PTTypeID keeps its previous value.
    ''' </summary>
    Public Function SetPTType() As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            strSQL = "insert into lib_pttype("
            strSQL &= " pttypeid, pttypenamethai,"
            strSQL &= " pttypenameeng, pttypestatus, ptgid)"
            strSQL &= " values( lib_pttype_seq.nextval, :pttypenamethai,"
            strSQL &= " :pttypenameeng, :pttypestatus, :ptgid)"
            ' The numeric fields are bound as Varchar2 text; for example, Statusid 1 is sent as
            ' "1".
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":pttypenamethai", NameTH, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypenameeng", NameEN, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypestatus", Statusid.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":ptgid", PTGID.ToString, OracleClient.OracleDbType.Varchar2, 100)}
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
    ''' Overwrites all four data columns of the row keyed by TypeID, so the object needs to have
    ''' been loaded by GetPTType first. Any field left unset is written as it stands.
    ''' </summary>
    Public Function UpdatePTType() As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            strSQL = "update lib_pttype set "
            strSQL &= " pttypenamethai = :pttypenamethai,"
            strSQL &= " pttypenameeng = :pttypenameeng,"
            strSQL &= " pttypestatus = :pttypestatus,"
            strSQL &= " ptgid = :ptgid"
            strSQL &= " where pttypeid = :pttypeid"
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":pttypenamethai", NameTH, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypenameeng", NameEN, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypestatus", Statusid.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":ptgid", PTGID.ToString, OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypeid", TypeID, OracleClient.OracleDbType.Varchar2, 100)}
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
    ''' Soft delete: the row stays in the table and only its status is set to 0.
    ''' </summary>
    Public Shared Function DeletePTType(val As String) As Boolean
        Dim Params As BelsaVik.Database.SQLParam() = Nothing
        Try
            Dim strSQL As String
            strSQL = "update lib_pttype set pttypestatus = :status"
            strSQL &= " where pttypeid = :pttypeid"
            Params = New BelsaVik.Database.SQLParam() {
            New BelsaVik.Database.SQLParam(":status", "0", OracleClient.OracleDbType.Varchar2, 100),
            New BelsaVik.Database.SQLParam(":pttypeid", val, OracleClient.OracleDbType.Varchar2, 100)}
            Dim db As New BelsaVik.Database.DbExecute
            db.Execute(strSQL, Params)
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
    ''' Soft-deletes every id in the list within one transaction, so all updates commit together. An
    ''' empty list commits nothing and returns True.
    ''' </summary>
    Public Shared Function DeletePTType(ByVal lstval As List(Of String)) As Boolean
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
                    strSQL = "update lib_pttype set pttypestatus = :status"
                    strSQL &= " where pttypeid = :pttypeid"
                    For Each val As String In lstval
                        ' The parameters are cleared on each pass and re-added in placeholder
                        ' order, because OracleCommand binds by position unless BindByName is set.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(":status", "0")
                        cmd.Parameters.Add(":pttypeid", val)
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    Next
                    tran.Commit()
                    result = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    result = False
                    ' Rollback undoes the updates already run for earlier ids, so the list is
                    ' applied either entirely or not at all.
                    tran.Rollback()
                Finally
                    ' Runs after either Commit or Rollback, so the connection is closed on both
                    ' paths.
                    db.CloseConn(Nothing)
                End Try
            Else
                ' Reached when the connection cannot be opened; no transaction was started, and
                ' the reason comes from GetError.
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") & vbNewLine & .GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                result = False
            End If
        End With
        Return result
    End Function

End Class
