Imports BelsaVik.Database

''' <summary>
''' The administrative tool's jobs, each opened from its menu node as the shell's drop-down does,
''' against the stand-in database.
''' </summary>
Public Class AdminJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As AdministrativeTool.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New AdministrativeTool.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    <Fact>
    Public Sub UnlockingAnOfficerClearsTheLockAndWritesHistory()
        Dim id As String = Scalar("select nvl(max(officerid),0)+1 from lib_ptofficer")
        db.Execute("insert into lib_ptofficer(officerid, username, password, lockflag, offgrpid, officerstatus) values(:id, :name, 'x', 1, 1, '1')",
                   New SQLParam(":id", id), New SQLParam(":name", "locked" & id))
        Dim form = Session.OpenFromMenu(menu, "nodeUserLock")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvOfficerLock")
        Session.WaitFor(Function() grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("ColLockOfficer").Value) = id))
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColLockOfficer").Value) = id)
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "dgvOfficerLock_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColUnlock").Index, row.Index)))
        Assert.Single(asked)
        Assert.Equal("0", Scalar("select lockflag from lib_ptofficer where officerid=:id", New SQLParam(":id", id)))
        Assert.Equal("1", Scalar("select count(*) from lib_ptofficerhistory where editedofficerid=:id and actionid=2", New SQLParam(":id", id)))
        form.Close()
    End Sub

    <Fact>
    Public Sub ReleasingAHeldRecordFreesItForItsTypeOnly()
        Dim bib As String = Scalar("select nvl(max(bibid),0)+1 from lib_bibinfo")
        db.Execute("insert into lib_bibinfo(bibid) values(:bibid)", New SQLParam(":bibid", bib))
        db.Execute("insert into lib_bibhandle(bibid, officerid, ipaddress, usebibdate, usebibtime) values(:bibid, :officer, '10.0.0.9', '25691214', '101500')",
                   New SQLParam(":bibid", bib), New SQLParam(":officer", BelsaVik.Member.Users.UserID))
        Dim authorities = Session.OpenFromMenu(menu, "nodeAuthority")
        Assert.Equal(0, Session.Find(Of DataGridView)(authorities, "dgvRecord").Rows.Count)
        Dim form = Session.OpenFromMenu(menu, "nodeBib")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvRecord")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColRecordID").Value) = bib)
        Assert.Equal("10.0.0.9", row.Cells("ColIP").Value)
        Session.Answering("Yes", Sub() Session.Raise(form, "dgvRecord_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColRelease").Index, row.Index)))
        Assert.Equal("0", Scalar("select count(*) from lib_bibhandle where bibid=:bibid", New SQLParam(":bibid", bib)))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColRecordID").Value) = bib)
        form.Close()
        authorities.Close()
    End Sub
End Class
