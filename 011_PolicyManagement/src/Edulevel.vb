' Reads and writes education levels in the lib_edulevel table through DbExecute, and shows any
' database error or exception in a message box instead of passing it to the caller. An instance
' holds one row: GetEduLevel, also run by the keyed constructor, fills the public fields, and
' SetEduLevel or UpdateEduLevel writes those fields back. An update must follow a load for levelid
' to point at a real row. Shared members list the levels and mark them deleted by setting
' levelstatus to "0". Each message starts with a code built from "01", FormID, a method number and
' a step number.
Imports BelsaVik.Database
Imports System.Data
Imports Oracle.ManagedDataAccess.Client

Friend Class Edulevel
    Private Const FormID As Integer = 118

#Region "==>> Propeties <<=="
    ''' <summary>
    ''' Backing value for levelid. Only GetEduLevel assigns it, so a new or unloaded object reports
    ''' "0".
    ''' </summary>
    Dim LEVELID_ As Integer
    Public InitialTH As String
    Public InitialEN As String
    Public NameTH As String
    Public NameEN As String
    ''' <summary>
    ''' Holds levelstatus as text. SetEduLevel does not read it and always writes "1".
    ''' </summary>
    Public statusid As String

    Public ReadOnly Property levelid() As String
        Get
            Return LEVELID_.ToString
        End Get
    End Property
#End Region

    Dim strSQL As String = ""

    ''' <summary>
    ''' Loads the row for keyid at once. Its Boolean result is dropped, so on failure the fields
    ''' keep their defaults after the message box closes.
    ''' </summary>
    Public Sub New(ByVal keyid As String)
        GetEduLevel(keyid)
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Lists every level except levelid 0, sorted by Thai name, whatever its levelstatus, so
    ''' soft-deleted rows are included. Returns Nothing on a database error or an exception, so
    ''' callers must check the result before using it.
    ''' </summary>
    Public Shared Function GetAllEduLevel() As DataTable
        Dim oParams As SQLParam() = Nothing
        Try
            Dim strSQL As String = "select levelid, levelinitialthai, levelinitialeng, levelnamethai, levelnameeng, levelstatus from lib_edulevel where levelid <> 0 order by levelnamethai"
            Dim db As New DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            ' A non-empty GetError counts as failure. Anything thrown instead goes to the Catch,
            ' which shows step "2" rather than "1".
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            Return dt
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies the first returned row into this object's fields. With an empty val the query has no
    ''' filter, so whichever row the database returns first is loaded. Returns True even when no row
    ''' matches and the fields are left unchanged, so True alone does not mean a row was found.
    ''' </summary>
    Public Function GetEduLevel(ByVal val As String) As Boolean
        Dim oParams As SQLParam() = Nothing
        Dim db As New DbExecute
        Try
            strSQL = "select levelid, levelinitialthai, levelinitialeng, levelnamethai, levelnameeng, levelstatus from lib_edulevel"
            Dim dt As DataTable
            If val <> "" Then
                strSQL &= " where levelid = :levelid"
                ' The id is bound as Varchar2 text through a parameter rather than concatenated
                ' into the SQL.
                oParams = New SQLParam() {New SQLParam(":levelid", val, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, oParams)
            Else
                dt = db.GetRows(strSQL)
            End If

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If dt.Rows.Count > 0 Then
                ' CInt runs before any field is set, so a null or non-numeric id throws into the
                ' Catch and leaves the object untouched.
                LEVELID_ = CInt(dt.Rows(0)("levelid"))
                InitialTH = dt.Rows(0)("levelinitialthai").ToString
                InitialEN = dt.Rows(0)("levelinitialeng").ToString
                NameTH = dt.Rows(0)("levelnamethai").ToString
                NameEN = dt.Rows(0)("levelnameeng").ToString
                statusid = dt.Rows(0)("levelstatus").ToString
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts a new row from the public fields. The id comes from lib_edulevel_seq and is not read
    ''' back, so levelid on this object keeps its old value. The status is written as "1" whatever
    ''' statusid holds.
    ''' </summary>
    Public Function SetEduLevel() As Boolean
        Dim qryString As String = ""
        Try
            qryString = "insert into lib_edulevel("
            qryString &= " levelid, levelinitialthai, levelinitialeng,"
            qryString &= " levelnamethai,levelnameeng, levelstatus)"
            qryString &= " values(  lib_edulevel_seq.nextval , :levelinitialthai, :levelinitialeng,"
            qryString &= " :levelnamethai, :levelnameeng, :levelstatus)"
            Dim oParams As SQLParam() = {New SQLParam(":levelinitialthai", InitialTH, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelinitialeng", InitialEN, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelnamethai", NameTH, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelnameeng", NameEN, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelstatus", "1", OracleDbType.Varchar2, 100)}
            Dim DB As New DbExecute
            DB.Execute(qryString, oParams)
            If DB.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "1") + vbNewLine + DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 3, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the four name fields to the row whose id is held in levelid and leaves levelstatus as
    ''' it is. On an object never loaded, levelid is "0", so the update targets id 0.
    ''' </summary>
    Public Function UpdateEduLevel() As Boolean
        Dim qryString As String = ""
        Try
            qryString = "update lib_edulevel set"
            qryString &= " levelinitialthai = :levelinitialthai,"
            qryString &= " levelinitialeng = :levelinitialeng,"
            qryString &= " levelnamethai = :levelnamethai,"
            qryString &= " levelnameeng = :levelnameeng"
            qryString &= " where levelid = :levelid"
            Dim oParams As SQLParam() = {New SQLParam(":levelinitialthai", InitialTH, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelinitialeng", InitialEN, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelnamethai", NameTH, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelnameeng", NameEN, OracleDbType.Varchar2, 100), _
                                         New SQLParam(":levelid", levelid.ToString, OracleDbType.Varchar2, 100)}
            Dim DB As New DbExecute
            DB.Execute(qryString, oParams)
            If DB.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "1") + vbNewLine + DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 4, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Soft delete: sets levelstatus to "0" for one id instead of removing the row, so GetEduLevel
    ''' can still load it. An id with no row updates nothing.
    ''' </summary>
    Public Shared Function DeleteEduLevel(ByVal val As String) As Boolean
        Dim oParams As SQLParam() = Nothing
        Try
            Dim sql As String = "update lib_edulevel set levelstatus = :status"
            sql &= " where levelid = :levelid"
            oParams = New SQLParam() {New SQLParam(":status", "0", OracleDbType.Varchar2, 100), _
                                      New SQLParam(":levelid", val, OracleDbType.Varchar2, 100)}
            Dim DB As New DbExecute
            DB.Execute(sql, oParams)
            If DB.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "1") + vbNewLine + DB.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 5, "2") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Soft-deletes each id in lstval inside one transaction on a connection it opens itself.
    ''' Either all the updates commit, or the first exception rolls back every earlier one. An empty
    ''' list commits nothing and returns True.
    ''' </summary>
    Public Shared Function DeleteEduLevel(ByVal lstval As List(Of String)) As Boolean
        Dim oParams As SQLParam() = Nothing

        Dim res As Boolean = False
        Dim strsql As String
        Dim db As New DbExecute
        If db.OpenConn(db.Conn) Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            ' Every update in the loop runs under this transaction, and the Commit or Rollback
            ' below ends it.
            Dim objtran As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = objtran

            Try
                strsql = "update lib_edulevel set levelstatus = :status"
                strsql &= " where levelid = :levelid"
                For Each item As String In lstval
                    ' The command is reused for each id, so its parameters are cleared and added
                    ' again, in the same order as the placeholders in the SQL.
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":status", "0")
                    cmd.Parameters.Add(":levelid", item)
                    cmd.CommandText = strsql
                    cmd.ExecuteNonQuery()
                Next
                objtran.Commit()
                res = True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "1") + vbNewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                res = False
                objtran.Rollback()
            Finally
                ' Runs after the commit or the rollback, so the connection is closed on both
                ' paths.
                db.CloseConn(db.Conn)
            End Try
        Else
            ' Opening the connection failed, so no update was tried. Step "2" separates this case
            ' from a failed update, which shows step "1".
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 6, "2") + vbNewLine + db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            res = False
        End If
        Return res
    End Function
End Class
