''' <summary>
''' The person signed in at this workstation. Token is their access to the program: Update reads
''' the privileges of their officer group again (UserPrivilege), so a change an administrator made
''' to the group since they signed in holds before they save.
''' </summary>
Public Class People
    Public Class Token
        Public Shared Sub Update()
            UserPrivilege.LoadPrivilege(Users.OfficerGroup)
        End Sub
    End Class
End Class
