' Extends the member record with officer account fields. getMemberid finds the member id linked to
' an officer id in LIB_PTOfficer.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class PTOfficer
    Inherits PTMember
    Private strSQL As String = ""

    Public OfficerID As String
    Public Username As String
    Public Password As String
    Public LockFlag As String
    Public Status As String
    Public GroupID As String

    Public Shared Function getMemberid(officerid As String) As String
        Dim strSQL As String = ""
        strSQL = "SELECT memberid from LIB_PTOfficer"
        strSQL &= " WHERE officerid = :officerid"
        Dim db As New DbExecute
        ' Returns GetResult's value directly without checking GetError or showing a message.
        Return db.GetResult(strSQL, {New SQLParam(":officerid", officerid, OracleDbType.Varchar2, 100)})
    End Function
End Class
