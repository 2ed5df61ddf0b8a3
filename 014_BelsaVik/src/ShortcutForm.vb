' Caches shortcut ("pin") definitions and the current officer's pinned shortcuts in two shared
' lists loaded from Oracle tables. GetShortcuts fills both lists: allPinMenu gets every form/pin
' link, and userPinMenu gets the rows for Member.Users.UserID. AddShortcut and RemoveShortcut
' change lib_pinrole first, then update userPinMenu only when GetError reports no text. Both
' GetShortcutInfo overloads search allPinMenu, so they find nothing until GetShortcuts has loaded
' it.
Imports Oracle.ManagedDataAccess.Client

Public Class ShortcutForm
    Public Shared allPinMenu As New List(Of ShortcutInfo)
    Public Shared userPinMenu As New List(Of UserPinInfo)
    ''' <summary>
    ''' Holds the statement text of the latest call; each method rebuilds it before running it.
    ''' </summary>
    Private Shared strSQL As String = ""
    Public Class ShortcutInfo
        Public PinID As Integer = 0
        Public FormName As String = ""
        Public ExeName As String = ""
        Public Param As String = ""
        Public IconName As String = ""
    End Class
    Public Class UserPinInfo
        Public PinID As Integer = 0
        Public Title As String = ""
        Public PinOrder As Integer = 0
    End Class
    Public Shared Sub GetShortcuts()
        strSQL = "select c.formname, c.projectpath, b.pinid, b.icon, b.defaultparameter "
        strSQL += "from lib_pinlink b, lib_pinform c where b.formid = c.formid"
        Dim db As New Database.DbExecute()
        Dim dt As DataTable = db.GetRows(strSQL)
        ' On a failed query the list keeps its previous contents, and a warning appears only if
        ' GetError returns non-empty text.
        If (dt IsNot Nothing) Then
            ' Replaces the whole list, with one ShortcutInfo per joined row; ExeName is taken from
            ' the projectpath column.
            allPinMenu = (From r In dt Select New ShortcutInfo With {.PinID = CInt(r("pinid")), .FormName = r("formname").ToString, .ExeName = r("projectpath").ToString, .Param = r("defaultparameter").ToString, .IconName = r("icon").ToString}).ToList()
        Else
            Dim msg As String = db.GetError
            If (msg <> "") Then
                MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        strSQL = "select pinorder, title, pinid from lib_pinrole where officerid=:OfficerID"
        ' Reuses the same DbExecute and loads only the pins of the logged-in officer.
        dt = db.GetRows(strSQL, New Database.SQLParam(":OfficerID", Member.Users.UserID, , 100))
        If (dt IsNot Nothing) Then
            userPinMenu = (From r In dt Select New UserPinInfo With {.PinID = CInt(r("pinid")), .PinOrder = CInt(r("pinorder")), .Title = r("title").ToString}).ToList
        Else
            Dim msg As String = db.GetError
            If (msg <> "") Then
                MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub
    Public Shared Function AddShortcut(ByVal pinid As Integer, ByVal officerid As String, ByVal title As String) As Boolean
        strSQL = "insert into lib_pinrole(officerid, pinid, pinorder, title) "
        ' Places the new pin after the officer's highest order. If their maximum pinorder is 3,
        ' the new row gets 4; if they have no rows, nvl yields 0, so it gets 1. OfficerID2 binds
        ' the same officer value a second time for the subquery.
        strSQL += "values(:OfficerID, :PinID, (select nvl(max(pinorder), 0)+1 from lib_pinrole where officerid=:OfficerID2), :Title) "
        strSQL += "returning pinorder into :PinOrder"
        Dim db As New Database.DbExecute()
        Dim rt As Dictionary(Of String, String) = db.ExecuteReturn(strSQL, New Database.SQLParam() {New Database.SQLParam(":OfficerID", officerid, , 100), New Database.SQLParam(":PinID", pinid.ToString, , 100), New Database.SQLParam(":OfficerID2", officerid, , 100), New Database.SQLParam(":Title", title, , 100)}, New Database.SQLParam() {New Database.SQLParam(":PinOrder", OracleDbType.Decimal, 100)})
        Dim msg As String = db.GetError
        If (msg <> "") Then
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            ' Takes the order Oracle returned so the cached entry matches the stored row.
            Dim pinorder As Integer = CInt(rt(":PinOrder"))
            userPinMenu.Add(New UserPinInfo With {.PinID = pinid, .Title = title, .PinOrder = pinorder})
            Return True
        End If
    End Function
    Public Shared Function RemoveShortcut(ByVal pinid As Integer, ByVal officerid As String) As Boolean
        strSQL = "delete from lib_pinrole where pinid=:PinID and officerid=:OfficerID"
        Dim db As New Database.DbExecute
        db.Execute(strSQL, New Database.SQLParam(":PinID", pinid.ToString, , 100), New Database.SQLParam(":OfficerID", officerid, , 100))
        Dim msg As String = db.GetError
        If (msg <> "") Then
            MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            ' Drops only the first cached entry with this pinid, while the delete removes every
            ' matching row for the officer.
            Dim tmp As UserPinInfo = (From o In userPinMenu Where o.PinID = pinid).FirstOrDefault
            If (tmp IsNot Nothing) Then
                userPinMenu.Remove(tmp)
            End If
            Return True
        End If
    End Function
    Public Shared Function GetShortcutInfo(ByVal exeName As String, ByVal formName As String, ByVal args As String()) As ShortcutInfo()
        ' Param must equal args joined by "|", so args {"a","b"} matches "a|b". If args is
        ' Nothing, the join of a single empty string makes Param match "".
        Return (From pi In allPinMenu Where pi.ExeName = exeName AndAlso pi.FormName = formName And pi.Param = String.Join("|", If(args, New String() {""}))).ToArray
    End Function
    Public Shared Function GetShortcutInfo(ByVal pinID As Integer) As ShortcutInfo
        ' Returns Nothing when no cached pin has this id.
        Return (From pi In allPinMenu Where pi.PinID = pinID).FirstOrDefault
    End Function
End Class
