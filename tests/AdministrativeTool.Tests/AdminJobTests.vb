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
        Assert.Equal("1", Scalar("select count(*) from lib_ptofficerhistory where editedofficerid=:id and actionid=2 and length(actdate||acttime)=14", New SQLParam(":id", id)))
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

    <Fact>
    Public Sub DeactivatingAClientTakesItOffTheListAndFreesItsSeat()
        Dim id As String = Scalar("select nvl(max(clientid),0)+1 from lib_client")
        db.Execute("insert into lib_client(clientid, mcaddress, computername, locationid, status) values(:id, :mac, 'PC-TEST', 1, 1)",
                   New SQLParam(":id", id), New SQLParam(":mac", "AA-BB-CC-00-00-" & id))
        Dim form = Session.OpenFromMenu(menu, "nodeclient")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvClient")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColClient").Value) = id)
        Dim active As Integer = grid.Rows.Count
        grid.CurrentCell = row.Cells("ColMC")
        Session.Answering("Yes", Sub() Session.Raise(form, "dgvClient_CellContentClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColDel").Index, row.Index)))
        Assert.Equal("0", Scalar("select status from lib_client where clientid=:id", New SQLParam(":id", id)))
        Assert.Equal(active - 1, grid.Rows.Count)
        Assert.Equal("Maximum: 10 Client", Session.Find(Of ToolStrip)(form, "ToolStrip3").Items("tslcMaxclient").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub AZoneIsAddedOnceEditedInItsLocationAndItsNameMayNotRepeatThere()
        Dim name As String = "Zone " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim detail As New AdministrativeTool.FrmZoneDetail("1", "")
        detail.Show()
        Session.Find(Of TextBox)(detail, "txtName").Text = name
        Session.Raise(detail, "btnSuccess_Click", Nothing, EventArgs.Empty)
        Assert.Equal(DialogResult.OK, detail.DialogResult)
        Assert.Equal("1", Scalar("select count(*) from lib_vtczone where vtczonename=:n and locationid=1 and vtczonestatus=1", New SQLParam(":n", name)))
        Dim again As New AdministrativeTool.FrmZoneDetail("1", "")
        again.Show()
        Session.Find(Of TextBox)(again, "txtName").Text = name.ToUpper
        Dim said = Session.Answering("OK", Sub() Session.Raise(again, "btnSuccess_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"ชื่อโซนนี้มีอยู่แล้ว"}, said)
        Assert.Equal("1", Scalar("select count(*) from lib_vtczone where lower(vtczonename)=lower(:n)", New SQLParam(":n", name)))
        ' Edited as the zone list's Edit cell opens it: its location shown, its new name saved.
        Dim zone As String = Scalar("select vtczoneid from lib_vtczone where vtczonename=:n", New SQLParam(":n", name))
        Dim edit As New AdministrativeTool.FrmZoneDetail("1", zone)
        edit.Show()
        Assert.Equal(1D, Session.Find(Of ComboBox)(edit, "cmbLocation").SelectedValue)
        Session.Find(Of TextBox)(edit, "txtName").Text = name & " desk"
        Session.Raise(edit, "btnSuccess_Click", Nothing, EventArgs.Empty)
        Assert.Equal(DialogResult.OK, edit.DialogResult)
        Assert.Equal(name & " desk", Scalar("select vtczonename from lib_vtczone where vtczoneid=:z and locationid=1", New SQLParam(":z", zone)))
        detail.Close()
        again.Close()
        edit.Close()
    End Sub

    <Fact>
    Public Sub ASelectedZoneIsDeletedBesideADefaultZoneOfItsNameElsewhere()
        ' Another location's default zone lends the new zone its name
        Dim name As String = Scalar("select min(vtczonename) from lib_vtczone where vtccheckdel=0 and locationid<>1 and vtczonestatus=1")
        Dim detail As New AdministrativeTool.FrmZoneDetail("1", "")
        detail.Show()
        Session.Find(Of TextBox)(detail, "txtName").Text = name
        Session.Raise(detail, "btnSuccess_Click", Nothing, EventArgs.Empty)
        detail.Close()
        Dim zone As String = Scalar("select vtczoneid from lib_vtczone where vtczonename=:n and locationid=1 and vtczonestatus=1", New SQLParam(":n", name))
        Dim form = Session.OpenFromMenu(menu, "nodeZone")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvZone")
        For Each r In grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("ColName").Value) = name)
            r.Cells("ColChk").Value = True
        Next
        Dim said = Session.Answering("Yes", Sub() Session.Raise(form, "btnDel_Click", Nothing, EventArgs.Empty))
        Assert.Contains(said, Function(m) m.Contains("สามารถลบได้ 1 จาก 2 รายการ"))
        Assert.Equal("0", Scalar("select vtczonestatus from lib_vtczone where vtczoneid=:z", New SQLParam(":z", zone)))
        Assert.Equal("1", Scalar("select min(vtczonestatus) from lib_vtczone where vtczonename=:n and vtccheckdel=0", New SQLParam(":n", name)))
        form.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheChosenBibAsIso2709()
        Dim n As Integer = CInt(Scalar("select nvl(max(to_number(substr(bibid,2))),0) from lib_bibinfo where bibid like 'b%'")) + 1
        Dim bib As String = "b" & n.ToString("00000000")
        db.Execute("insert into lib_bibinfo(bibid, bibstatusid, mattypeid) values(:b, 1, 1)", New SQLParam(":b", bib))
        db.Execute("insert into lib_bibleader(bibid, leader) values(:b, '00000nam a2200000 a 4500')", New SQLParam(":b", bib))
        db.Execute("insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) values(:b, '245', '1', '0', :s, '1')",
                   New SQLParam(":b", bib), New SQLParam(":s", ChrW(31) & "aExported title"))
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, bib & ".mrc")
        Dim form = Session.OpenFromMenu(menu, "nodeExportMarc")
        Session.Find(Of RadioButton)(form, "rdbSpecific").Checked = True
        Session.Find(Of TextBox)(form, "txtSBib").Text = CStr(n)
        Session.Answering("OK", Sub()
                                    Session.Raise(form, "btnExport_Click", Nothing, EventArgs.Empty)
                                    Session.WaitFor(Function() Session.Find(Of Button)(form, "btnExport").Enabled)
                                End Sub, file)
        Dim written As String = IO.Directory.GetFiles(folder).Select(Function(f) IO.File.ReadAllText(f)).Single.TrimEnd(ControlChars.Cr, ControlChars.Lf)
        Assert.Contains("Exported title", written)
        Assert.Equal(ChrW(29), written.Last)
        Assert.Equal(Text.Encoding.UTF8.GetByteCount(written), CInt(written.Substring(0, 5)))
        form.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheListedRecordsOfAReviewFile()
        Dim n As Integer = CInt(Scalar("select nvl(max(to_number(substr(bibid,2))),0) from lib_bibinfo where bibid like 'b%'")) + 1
        Dim bib As String = "b" & n.ToString("00000000")
        db.Execute("insert into lib_bibinfo(bibid, bibstatusid, mattypeid) values(:b, 1, 1)", New SQLParam(":b", bib))
        db.Execute("insert into lib_bibleader(bibid, leader) values(:b, '00000nam a2200000 a 4500')", New SQLParam(":b", bib))
        db.Execute("insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) values(:b, '245', '1', '0', :s, '1')",
                   New SQLParam(":b", bib), New SQLParam(":s", ChrW(31) & "aListed title"))
        ' A review list of ids as typed, upper case, with a record since deleted
        Dim name As String = "Export " & Guid.NewGuid.ToString("N").Substring(0, 6)
        db.Execute("insert into lib_crlreviewfile(rvfname, rvfheader, rvfprivacy, rvfstatus) values(:n, 'Bib ID', 1, 1)", New SQLParam(":n", name))
        Dim rvfid As String = Scalar("select rvfid from lib_crlreviewfile where rvfname=:n", New SQLParam(":n", name))
        For Each id In {"b" & (n + 1).ToString("00000000"), bib.ToUpper}
            db.Execute("insert into lib_crlreviewfilerec(rvfid, rvfrecdata) values(:r, :d)", New SQLParam(":r", rvfid), New SQLParam(":d", id))
        Next
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim form = Session.OpenFromMenu(menu, "nodeExportMarc")
        Dim tabs = Session.Find(Of TabControl)(form, "TabControl1")
        tabs.SelectedTab = tabs.TabPages("TabPage3")
        Session.Find(Of ComboBox)(form, "cmbReview").SelectedValue = CDec(rvfid)
        Dim asked = Session.Answering("OK", Sub()
                                                Session.Raise(form, "btnExport_Click", Nothing, EventArgs.Empty)
                                                Session.WaitFor(Function() Session.Find(Of Button)(form, "btnExport").Enabled)
                                            End Sub, IO.Path.Combine(folder, name & ".mrc"))
        Assert.Contains("ส่งออกเรียบร้อยแล้ว", asked)
        Dim written = IO.File.ReadAllLines(IO.Directory.GetFiles(folder).Single)
        Assert.Contains("Listed title", written.Single)
        form.Close()
    End Sub

    <Fact>
    Public Sub UsersOnlineListsWhoIsSignedInAndNotSignedOff()
        Dim client As String = Scalar("select nvl(max(clientid),0)+1 from lib_client")
        db.Execute("insert into lib_client(clientid, mcaddress, computername, locationid, status) values(:id, 'AA-00', :pc, 1, 1)",
                   New SQLParam(":id", client), New SQLParam(":pc", "PC-ONLINE-" & client))
        Dim online As String = Scalar("select nvl(max(useronlineid),0)+1 from lib_useronline")
        db.Execute("insert into lib_useronline(useronlineid, officerid, clientid, ipaddress) values(:id, :officer, :client, '10.1.1.1')",
                   New SQLParam(":id", online), New SQLParam(":officer", BelsaVik.Member.Users.UserID), New SQLParam(":client", client))
        db.Execute("insert into lib_useronline(useronlineid, officerid, clientid, ipaddress, logoffdate) values(:id, :officer, :client, '10.1.1.2', '25690101')",
                   New SQLParam(":id", (CInt(online) + 1).ToString), New SQLParam(":officer", BelsaVik.Member.Users.UserID), New SQLParam(":client", client))
        Dim form = Session.OpenFromMenu(menu, "nodeUser")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvOnline")
        Session.WaitFor(Function() grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(2).Value) = "PC-ONLINE-" & client))
        Dim ips = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(2).Value) = "PC-ONLINE-" & client).Select(Function(r) CStr(r.Cells(1).Value))
        Assert.Equal({"10.1.1.1"}, ips)
        form.Close()
    End Sub

    <Fact>
    Public Sub UploadedFilesAreListedAndDeleted()
        Dim name As String = "upload" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".txt"
        Dim local As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(local, "uploaded")
        Dim done As New Threading.ManualResetEvent(False)
        Dim uploader As New BelsaVik.FileUploader
        AddHandler uploader.UploadFileCompleted, Sub(ok As Boolean, message As String) done.Set()
        uploader.StartUpload(New BelsaVik.FileUploader.UploadTarget("ftp://127.0.0.1/Medias", local, "", name))
        Session.WaitFor(Function() done.WaitOne(0))
        Dim form = Session.OpenFromMenu(menu, "nodeFileUpload")
        Dim groups = Session.Find(Of ComboBox)(form, "cmbGroup")
        groups.SelectedIndex = groups.FindStringExact("Medias")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvFile")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColName").Value) = name)
        Session.Answering("Yes", Sub() Session.Raise(form, "dgvFile_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColDelete").Index, row.Index)))
        Assert.DoesNotContain(name, New BelsaVik.FileOperator().GetAllFile("ftp://127.0.0.1/Medias", "", BelsaVik.RetrieveType.filename, BelsaVik.SolrFilter.Begin))
        Assert.DoesNotContain(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColName").Value) = name)
        form.Close()
    End Sub

    <Fact>
    Public Sub LinksAreCheckedAgainstTheirServers()
        Dim bib As String = "b" & (CInt(Scalar("select nvl(max(to_number(substr(bibid,2))),0) from lib_bibinfo where bibid like 'b%'")) + 1).ToString("00000000")
        Dim good As String = Scalar("select download from lib_fileurl where groupname='Medias'")
        db.Execute("insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) values(:b, '856', '4', '0', :s, 1)",
                   New SQLParam(":b", bib), New SQLParam(":s", ChrW(31) & "u" & good & "/"))
        db.Execute("insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) values(:b, '856', '4', '0', :s, 2)",
                   New SQLParam(":b", bib), New SQLParam(":s", ChrW(31) & "uhttp://127.0.0.1:9/none"))
        Dim form = Session.OpenFromMenu(menu, "nodeElecLink")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvLink")
        Session.Raise(form, "btnCheck_Click", Nothing, EventArgs.Empty)
        Session.WaitFor(Function() Session.Find(Of Button)(form, "btnCheck").Enabled)
        Dim status = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("ColBibID").Value) = bib).Select(Function(r) CStr(r.Cells("ColStatus").Value)).ToList
        Assert.Equal("OK", status(0))
        Assert.NotEqual("OK", status(1))
        form.Close()
    End Sub

    <Fact>
    Public Sub AnEditedLinkReplacesOnlyTheAddressInItsField()
        Dim bib As String = "b" & (CInt(Scalar("select nvl(max(to_number(substr(bibid,2))),0) from lib_bibinfo where bibid like 'b%'")) + 2).ToString("00000000")
        Dim good As String = Scalar("select download from lib_fileurl where groupname='Medias'") & "/"
        db.Execute("insert into lib_bibdirdf(bibid, tagid, indicator1, indicator2, subfield, linenumber) values(:b, '856', '4', '0', :s, 1)",
                   New SQLParam(":b", bib), New SQLParam(":s", ChrW(31) & "uhttp://127.0.0.1:9/old" & ChrW(31) & "zWeb site"))
        Dim form = Session.OpenFromMenu(menu, "nodeElecLink")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvLink")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColBibID").Value) = bib)
        ' The Edit cell opens the editor as a dialog, where the new address is typed and saved
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim edit = Application.OpenForms.OfType(Of AdministrativeTool.FrmEditLink).FirstOrDefault
                                   If edit Is Nothing OrElse Session.Find(Of TextBox)(edit, "txtUrl").Text = good Then Return
                                   Session.Find(Of TextBox)(edit, "txtUrl").Text = good
                                   Session.Find(Of Button)(edit, "btnSave").PerformClick()
                               End Sub
            t.Start()
            Session.Raise(form, "dgvLink_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColEdit").Index, row.Index))
        End Using
        Assert.Equal(ChrW(31) & "u" & good & ChrW(31) & "zWeb site", Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='856'", New SQLParam(":b", bib)))
        form.Close()
    End Sub

    <Fact>
    Public Sub ServerStatusShowsTheMonitorPage()
        Dim form = Session.OpenFromMenu(menu, "nodeServer")
        Dim browser = form.Controls.Find("wbsMonitor", True).OfType(Of WebBrowser).Single
        Session.WaitFor(Function() browser.Url IsNot Nothing)
        Assert.Equal(Scalar("select url from lib_fileurl where groupname='Monitor'"), browser.Url.ToString)
        form.Close()
    End Sub

    <Fact>
    Public Sub TheMonitorCountsTheCheckoutsOfTheLastWindowPerLocation()
        Dim vtc As String = Scalar("select nvl(max(vtcid),0)+1 from lib_virtualclient")
        db.Execute("insert into lib_virtualclient(vtcid, clientid, vtczoneid, vtcstatus) values(:v, null, 1, 1)", New SQLParam(":v", vtc))
        Dim now() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        For i As Integer = 1 To 2
            db.Execute("insert into lib_circulation(cirid, itemid, checkoutdate, checkouttime, vtcidcheckout) values(lib_circulation_seq.nextval, 'MON', :d, :t, :v)",
                       New SQLParam(":d", now(0)), New SQLParam(":t", now(1)), New SQLParam(":v", vtc))
        Next
        Dim form = Session.OpenFromMenu(menu, "nodeCirMonitor")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvLoc")
        Session.WaitFor(Function() grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) CInt(r.Cells("ColLocTotal").Value) >= 2))
        form.Close()
    End Sub

    <Fact>
    Public Sub TheMonitorOpensWhileNoZoneHasAClientYet()
        ' The service lists only zones and locations with clients: every client leaves its zone for the test
        db.Execute("update lib_virtualclient set vtczoneid=-vtczoneid")
        Try
            Dim form = Session.OpenFromMenu(menu, "nodeCirMonitor")
            Assert.Equal(0, Session.Find(Of DataGridView)(form, "dgvLoc").Rows.Count)
            form.Close()
        Finally
            db.Execute("update lib_virtualclient set vtczoneid=-vtczoneid")
        End Try
    End Sub
End Class
