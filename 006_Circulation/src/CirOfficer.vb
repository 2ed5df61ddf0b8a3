' Looks up an officer's display name by joining the officer to its member record and optional
' prefix, choosing English or Thai columns by the current culture. Errors are shown in a message
' box, not raised, and the name, or the empty string it starts as, is returned either way.
Imports OracleClient = Oracle.ManagedDataAccess.Client

Public Class CirOfficer
    Const FormID = 41

    Public Shared Function getName(ByVal OfficerID As String) As String
        Dim result As String = ""

        Try
            Dim strSQL As String = " select "

            ' Under "en" the English parts lead, with Thai as the fallback and a space after the
            ' prefix; any other culture leads with Thai and joins the prefix straight onto the
            ' first name.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL &= " nvl(f.prefixabbnameeng,f.prefixabbnamethai) || ' ' || nvl(m.fnameeng,m.fnamethai)  || ' ' || nvl(m.lnameeng,m.lnamethai)  "
            Else
                strSQL &= " nvl(f.prefixabbnamethai,f.prefixabbnameeng) || nvl(m.fnamethai,m.fnameeng)  || ' ' || nvl(m.lnamethai,m.lnameeng)  "
            End If

            strSQL &= " from lib_ptofficer o join lib_ptmember m on o.memberid = m.memberid "
            strSQL &= " left join lib_prefix f on m.prefixid = f.prefixid "
            strSQL &= " where  o.officerid = :officerid "

            Dim param(0) As BelsaVik.Database.SQLParam
            param(0) = New BelsaVik.Database.SQLParam(":officerid", OfficerID, OracleClient.OracleDbType.Varchar2, 100)

            Dim db As New BelsaVik.Database.DbExecute
            result = db.GetResult(strSQL, param)

            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return result
    End Function

End Class
