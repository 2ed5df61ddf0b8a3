' Maps rows of the lib_ptagencies table, which holds agencies with Thai and English initials and
' names, a parent id, a status and a code, onto this object, and offers shared helpers that query
' and change the table. An instance is filled by GetAgenciese, either through the keyed
' constructor or directly, and its public fields are then written back with SetAgency (insert) or
' UpdateAgency (update by the loaded id). Deleting only sets statusid to 0, and recovery sets it
' back to 1, so rows are never removed. Every method opens its own DbExecute, reports failures in
' a message box and returns False or Nothing instead of throwing.
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Public Class Agenciese
    ''' <summary>
    ''' Middle part of every error code this class shows, formatted as 01.Formid.method.case. In
    ''' most methods case 1 is an error reported by DbExecute.GetError and case 2 is a caught
    ''' exception, so a database error in GetChild shows 01.125.6.1.
    ''' </summary>
    Private Const Formid As Integer = 125
    ''' <summary>
    ''' Key of the loaded row, set only by GetAgenciese and used by UpdateAgency in its where
    ''' clause. On a new, unloaded object it stays 0.
    ''' </summary>
    Private AGENCIESID_ As Integer
#Region "Properties"
    Public InitialTH As String
    Public InitialEN As String
    Public NameTH As String
    Public NameEN As String
    Public ParentAGENCIES As Integer
    Public Statusid As String
    Public AGENCIESCODE As String

    ''' <summary>
    ''' Shared by the instance methods and overwritten at the start of each call, so it only ever
    ''' holds the last statement built.
    ''' </summary>
    Private strSQL As String = ""

    ''' <summary>
    ''' Text form of the loaded key, for example "0" before any row has been loaded.
    ''' </summary>
    Public ReadOnly Property AgencieseID() As String
        Get
            AgencieseID = Me.AGENCIESID_.ToString
        End Get
    End Property
#End Region
#Region " Constructors (5) "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the row for keyid. A constructor cannot return GetAgenciese's result, so a failed or
    ''' empty lookup leaves the fields at their defaults.
    ''' </summary>
    Public Sub New(ByVal keyid As String)
        GetAgenciese(keyid)
    End Sub
#End Region

#Region "Function Common "
    ''' <summary>
    ''' Returns every row regardless of status, sorted by Thai name, or Nothing after showing the
    ''' error.
    ''' </summary>
    Public Shared Function GetAllLine() As DataTable
        Dim objData As DataTable
        Dim params() As SQLParam = Nothing
        Try
            Dim sSql As String = ""
            sSql = "select agenciesid, initialthai, initialeng, namethai, nameeng, parentid, statusid, agenciescode from lib_ptagencies order by namethai"
            Dim db As New DbExecute
            objData = db.GetRows(sSql)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GetAllLine = Nothing
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetAllLine = Nothing
            Exit Function
        End Try
        GetAllLine = objData

    End Function

    ''' <summary>
    ''' Returns False only on a database error or exception. When no row matches it still returns
    ''' True and leaves the fields unchanged, so callers cannot tell "not found" from success by the
    ''' result alone.
    ''' </summary>
    Public Function GetAgenciese(Optional ByVal val As String = "") As Boolean
        Dim params() As SQLParam = Nothing
        Dim objData As DataTable
        Dim db As New DbExecute
        Try
            strSQL = "select agenciesid, initialthai, initialeng, namethai, nameeng, parentid, statusid, agenciescode from lib_ptagencies"
            ' With an empty val the query has no filter and the fields take whichever row the
            ' database returns first.
            If val <> "" Then
                strSQL += " where agenciesid = :agenciesid"
                params = New SQLParam() {New SQLParam(":agenciesid", val, OracleDbType.Varchar2, 100)}
                objData = db.GetRows(strSQL, params)
            Else
                objData = db.GetRows(strSQL)
            End If
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Only the first row is copied, which matters when val is empty and many rows come
            ' back.
            If objData.Rows.Count > 0 Then
                Me.AGENCIESID_ = objData.Rows(0)("agenciesid").ToString
                Me.InitialTH = objData.Rows(0)("initialthai").ToString
                Me.InitialEN = objData.Rows(0)("initialeng").ToString
                Me.NameTH = objData.Rows(0)("namethai").ToString
                Me.NameEN = objData.Rows(0)("nameeng").ToString
                Me.ParentAGENCIES = objData.Rows(0)("parentid")
                Me.Statusid = objData.Rows(0)("statusid").ToString
                Me.AGENCIESCODE = objData.Rows(0)("agenciescode").ToString
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Inserts the fields as a new row with an id taken from lib_ptagencies_seq.nextval and a
    ''' status always written as "1", whatever Statusid holds. The new id is not read back, so
    ''' AGENCIESID_ keeps its earlier value after the insert.
    ''' </summary>
    Public Function SetAgency() As Boolean
        Dim params() As SQLParam = Nothing
        Try
            strSQL = "insert into lib_ptagencies("
            strSQL += " agenciesid, initialthai, initialeng,"
            strSQL += " namethai, nameeng, parentid, statusid, agenciescode )"
            strSQL += " values(  lib_ptagencies_seq.nextval, :initialthai, :initialeng,"
            strSQL += " :namethai, :nameeng, :parentid, :statusid, :agenciescode)"

            ' All values are bound as Varchar2 strings, so the integer parent id 12 is sent as
            ' "12".
            params = New SQLParam() {New SQLParam(":initialthai", Me.InitialTH, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":initialeng", Me.InitialEN, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":namethai", Me.NameTH, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":nameeng", Me.NameEN, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":parentid", Me.ParentAGENCIES.ToString, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":statusid", "1", OracleDbType.Varchar2, 100), _
                                      New SQLParam(":agenciescode", Me.AGENCIESCODE, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            db.Execute(strSQL, params)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 3, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 3, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Overwrites every column, including statusid, from the current fields for the row whose id is
    ''' AGENCIESID_. Load the row with GetAgenciese first so the key and any unchanged fields carry
    ''' the stored values; on an unloaded object the update targets id 0.
    ''' </summary>
    Public Function UpdateAgency() As Boolean
        Dim params() As SQLParam = Nothing
        Try
            strSQL = "update lib_ptagencies set "
            strSQL += " initialthai = :initialthai,"
            strSQL += " initialeng = :initialeng,"
            strSQL += " namethai = :namethai,"
            strSQL += " nameeng = :nameeng,"
            strSQL += " parentid = :parentid,"
            strSQL += " statusid = :statusid,"
            strSQL += " agenciescode = :agenciescode"
            strSQL += " where agenciesid = :agenciesid"
            params = New SQLParam() {New SQLParam(":initialthai", Me.InitialTH, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":initialeng", Me.InitialEN, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":namethai", Me.NameTH, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":nameeng", Me.NameEN, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":parentid", Me.ParentAGENCIES.ToString, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":statusid", Me.Statusid, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":agenciescode", Me.AGENCIESCODE, OracleDbType.Varchar2, 100), _
                                      New SQLParam(":agenciesid", Me.AGENCIESID_.ToString, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            db.Execute(strSQL, params)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 4, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 4, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns only rows that have a parent and status 1, so agencies with a null parentid are left
    ''' out.
    ''' </summary>
    Public Shared Function GetActiveAgenciese() As DataTable
        Dim params() As SQLParam = Nothing
        Dim objData As DataTable
        Try
            Dim sSql As String = ""
            sSql = "select * from lib_ptagencies where parentid is not null and statusid = 1 order by namethai"
            Dim db As New DbExecute
            objData = db.GetRows(sSql)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 5, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GetActiveAgenciese = Nothing
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 5, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetActiveAgenciese = Nothing
            Exit Function
        End Try
        GetActiveAgenciese = objData

    End Function

    ''' <summary>
    ''' Returns the active direct children of one parent, one level deep. Grandchildren need another
    ''' call with each child's id.
    ''' </summary>
    Public Shared Function GetChild(ByVal parent As String) As DataTable
        Dim params() As SQLParam = Nothing
        Dim objData As DataTable
        Try
            Dim sSql As String = ""
            sSql = "select * from lib_ptagencies where parentid = :parentid and statusid = 1 order by namethai"
            Dim db As New DbExecute
            objData = db.GetRows(sSql, New SQLParam() {New SQLParam(":parentid", parent, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 6, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GetChild = Nothing
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 6, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetChild = Nothing
            Exit Function
        End Try
        GetChild = objData

    End Function
    ''' <summary>
    ''' Soft delete: sets statusid to "0" and keeps the row, so recovery can restore it. Child
    ''' agencies are not touched.
    ''' </summary>
    Public Shared Function DeleteAgency(ByVal val As String) As Boolean
        Dim params() As SQLParam = Nothing
        Try
            Dim sSql As String = "update lib_ptagencies set statusid = :status"
            sSql += " where agenciesid = :agenciesid"
            params = New SQLParam() {New SQLParam(":status", "0", OracleDbType.Varchar2, 100), _
                                     New SQLParam(":agenciesid", val, OracleDbType.Varchar2, 100)}
            Dim db As New DbExecute
            db.Execute(sSql, params)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 7, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 7, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Marks several agencies inactive inside one transaction on a connection this method opens
    ''' itself. Any failed update rolls back all of them, and Finally closes the connection in both
    ''' cases. An empty list commits nothing and returns True.
    ''' </summary>
    Public Shared Function DeleteAgency(ByVal lstval As List(Of String)) As Boolean
        DeleteAgency = False
        Dim params() As SQLParam = Nothing
        Dim db As New DbExecute
        If db.OpenConn = True Then
            Dim com As OracleCommand = db.Conn.CreateCommand()
            Dim trans As OracleTransaction = db.Conn.BeginTransaction()
            com.Transaction = trans
            Try
                Dim sSql As String = "update lib_ptagencies set statusid = :status"
                sSql += " where agenciesid = :agenciesid"
                For Each val As String In lstval
                    ' The same command object is reused for each id, so the previous iteration's
                    ' parameters must be cleared before adding new ones.
                    com.Parameters.Clear()
                    com.Parameters.Add(":status", "0")
                    com.Parameters.Add(":agenciesid", val)
                    com.CommandText = sSql
                    com.ExecuteNonQuery()
                Next
                trans.Commit()
                DeleteAgency = True
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 8, "1") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                DeleteAgency = False
                trans.Rollback()
            Finally
                db.CloseConn()
            End Try
        Else
            ' Here case 2 means the connection could not be opened, while case 1 above is any
            ' exception during the updates.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 8, "2") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DeleteAgency = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Returns a two-element array holding the parent id at index 0 and the Thai name at index 1.
    ''' Both stay "" when the id is not found or a query error occurs.
    ''' </summary>
    Public Shared Function getAgencyName(ByVal agenciesid As String) As String()
        Dim result() As String = {"", ""}
        Try
            Dim strSql As String = "select agenciesid, parentid, namethai"
            strSql += " from lib_ptagencies"
            strSql += " where agenciesid = :agenciesid"
            Dim objData As New DataTable
            Dim db As New DbExecute
            objData = db.GetRows(strSql, New SQLParam() {New SQLParam(":agenciesid", agenciesid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 9, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return result
            End If
            If objData.Rows.Count > 0 Then
                With objData.Rows(0)
                    result(0) = .Item("parentid").ToString
                    result(1) = .Item("namethai").ToString
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 9, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Looks for a row with exactly this Thai name under the same parent, whatever its status, and
    ''' returns the first match or Nothing. The returned statusid shows whether the match is an
    ''' inactive row.
    ''' </summary>
    Public Shared Function checkDuplicate(ByVal agenciesname As String, ByVal parentid As String) As DataRow
        Try
            Dim strSql As String = "select agenciesid , statusid"
            strSql += " from lib_ptagencies"
            strSql += " where namethai = :agenciesname and parentid = :parentid"
            Dim objData As New DataTable
            Dim db As New DbExecute
            objData = db.GetRows(strSql, New SQLParam() {New SQLParam(":agenciesname", agenciesname, OracleDbType.Varchar2, 100), _
                                                         New SQLParam(":parentid", parentid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 10, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here returns Nothing, the function's default value, so a query error
                ' looks the same as "no duplicate" to the caller.
                Exit Function
            End If

            If objData.Rows.Count > 0 Then
                Return objData.Rows(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reverses DeleteAgency by setting statusid back to 1 for one id. It returns True even if no
    ''' row has that id, because only errors are checked.
    ''' </summary>
    Public Shared Function recovery(ByVal agenciesid As String) As Boolean
        Try
            Dim strSql As String = "update lib_ptagencies set statusid = 1 "
            strSql += " where agenciesid = :agenciesid"
            Dim objData As New DataTable
            Dim db As New DbExecute
            db.Execute(strSql, New SQLParam() {New SQLParam(":agenciesid", agenciesid, OracleDbType.Varchar2, 100)})
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 10, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", Formid, 10, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

#End Region

End Class
