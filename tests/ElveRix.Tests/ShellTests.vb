Imports BelsaVik

''' <summary>The shell's jobs S01-S15 (shared/JOBS.md) and the checks they rest on.</summary>
<Collection("shell")>
Public Class ShellTests

    Private Shared Function Msg(form As Type, key As String) As String
        Return MessageLanguage.getMessage(form, key)
    End Function

    <Fact>
    Public Sub S01_SeededOfficerLogsIn()
        Assert.True(Logon(New FrmLogin, Officer.ToUpper, Password))
        Assert.Equal(Officer, Member.Users.UserName.ToLower)
        Assert.NotEqual("", Member.Users.OfficerGroup)
    End Sub

    <Fact>
    Public Sub S01_EmptyAndWrongPasswordsRefused_ThirdFailureLocks()
        Dim login As New FrmLogin
        Dim shown As New List(Of String)
        Try
            Assert.False(Logon(login, Officer, "", shown))
            For i = 1 To 3
                Assert.False(Logon(login, Officer, "wrong", shown))
            Next
            Assert.Contains(Msg(GetType(FrmLogin), "รหัสผ่านไม่ถูกต้อง"), shown)
            Assert.Equal("1", Scalar("select lockflag from lib_ptofficer where lower(username)=:p0", Officer))
            Assert.NotEqual("0", Scalar("select count(*) from lib_ptofficerhistory where editedofficerid=:p0", Member.Users.UserID))

            shown.Clear()
            Assert.False(Logon(New FrmLogin, Officer, Password, shown))
            Assert.Equal({Msg(GetType(FrmLogin), "ชื่อผู้ใช้ถูกล็อก กรุณาติดต่อผู้ดูแลระบบ")}, shown)
        Finally
            Execute("update lib_ptofficer set lockflag=0 where lower(username)=:p0", Officer)
        End Try
    End Sub

    <Fact>
    Public Sub S01_WrongPasswordsOfAnotherOfficerDoNotLock()
        Dim login As New FrmLogin
        Try
            Execute("insert into lib_ptofficer (officerid, username, password, lockflag, offgrpid, officerstatus, memberid) values (99, 'clerk', 'x', 0, 1, '1', 1)")
            Assert.False(Logon(login, "clerk", "wrong"))
            Assert.False(Logon(login, "clerk", "wrong"))
            Assert.False(Logon(login, Officer, "wrong"))
            Assert.Equal("0", Scalar("select lockflag from lib_ptofficer where lower(username)=:p0", Officer))
        Finally
            Execute("delete from lib_ptofficer where officerid=99")
            Execute("update lib_ptofficer set lockflag=0 where lower(username)=:p0", Officer)
        End Try
    End Sub

    <Fact>
    Public Sub S01_InactiveAccountRefused()
        Dim shown As New List(Of String)
        Try
            Execute("update lib_ptofficer set officerstatus='0' where lower(username)=:p0", Officer)
            Assert.False(Logon(New FrmLogin, Officer, Password, shown))
            Assert.Equal({Msg(GetType(FrmLogin), "ชื่อผู้ใช้ไม่ถูกต้อง")}, shown)
        Finally
            Execute("update lib_ptofficer set officerstatus='1' where lower(username)=:p0", Officer)
        End Try
    End Sub

    <Fact>
    Public Sub S02_ConnectionAddedAndMadeDefault()
        Dim saved As String = IO.File.ReadAllText(ConnectionFile)
        Try
            Dim add As New FrmAddConn(ConnectionFile)
            Find(Of TextBox)(add, "txtDB").Text = "wulibph4_branch"
            Find(Of RadioButton)(add, "rdbHost").Checked = True
            Find(Of TextBox)(add, "txtHost").Text = "branch-db"
            Answer(Sub() Click(add, "btnSuccess"))
            Assert.Equal(DialogResult.OK, add.DialogResult)

            ' The same database on the same host is refused.
            Dim again As New FrmAddConn(ConnectionFile)
            Find(Of TextBox)(again, "txtDB").Text = "wulibph4_branch"
            Find(Of RadioButton)(again, "rdbHost").Checked = True
            Find(Of TextBox)(again, "txtHost").Text = "branch-db"
            Dim shown = Answer(Sub() Click(again, "btnSuccess"))
            Assert.Equal({Msg(GetType(FrmAddConn), "ชื่อฐานข้อมูลและชื่อ Host หรือ IP Address ซ้ำ")}, shown)

            Dim list As New FrmConnection
            Dim grid = Find(Of DataGridView)(list, "dgvConnection")
            Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColDB").Value) = "wulibph4_branch")
            Invoke(list, "dgvConnection_CellClick", grid, New DataGridViewCellEventArgs(grid.Columns("ColDefault").Index, row.Index))

            Dim reread As New FrmConnection
            Assert.Equal("wulibph4_branch", reread.getServiceName)
            Assert.Equal("branch-db", reread.getServerName)
        Finally
            IO.File.WriteAllText(ConnectionFile, saved)
        End Try
    End Sub

    <Fact>
    Public Sub S02_FirstConnectionAddedAfterTheLastWasDeleted()
        Dim saved As String = IO.File.ReadAllText(ConnectionFile)
        Try
            ' What the list writes when its last connection is deleted.
            IO.File.WriteAllText(ConnectionFile, "<NewDataSet />")
            ' The login opens with no connection named.
            Assert.Equal("", Find(Of Label)(New FrmLogin, "lblConnect").Text)
            Dim add As New FrmAddConn(ConnectionFile)
            Find(Of TextBox)(add, "txtDB").Text = ShellDatabase.Service
            Find(Of RadioButton)(add, "rdbHost").Checked = True
            Find(Of TextBox)(add, "txtHost").Text = "localhost"
            Answer(Sub() Click(add, "btnSuccess"))
            Assert.Equal(DialogResult.OK, add.DialogResult)
            Assert.Equal(ShellDatabase.Service, New FrmConnection().getServiceName)
        Finally
            IO.File.WriteAllText(ConnectionFile, saved)
        End Try
    End Sub

    <Fact>
    Public Sub S02_ConnectionListDrawnOnce_DatabaseNameInView()
        Dim list As New FrmConnection
        Dim grid = Find(Of DataGridView)(list, "dgvConnection")
        Dim paints As Integer
        AddHandler grid.RowPostPaint, Sub()
                                          paints += 1
                                          ' Hidden, a list painting without end lets the test go on.
                                          If paints > 100 Then grid.Hide()
                                      End Sub
        list.Show()
        Try
            Dim until As Date = Now.AddSeconds(2)
            Do While Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            ' Its row paint set the default tick again, which painted the list without end.
            Assert.InRange(paints, 1, 20)
            Assert.True(grid.Columns("ColDB").Width > 50)
            ' The edit button shows its own image, not Mono's missing-image cross.
            Assert.Same(DirectCast(grid.Columns("ColEdit"), DataGridViewImageColumn).Image, grid.Rows(0).Cells("ColEdit").FormattedValue)
        Finally
            list.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub S03_ProxySaved_PortMustBeANumber()
        Try
            Dim f As New FrmProxy
            Find(Of CheckBox)(f, "chkUseProxy").Checked = True
            Find(Of TextBox)(f, "txtAddress").Text = "proxy.local"
            Find(Of TextBox)(f, "txtUser").Text = "librarian"
            Find(Of TextBox)(f, "txtPass").Text = "secret"
            Find(Of TextBox)(f, "txtPort").Text = "port"
            Dim shown = Answer(Sub() Click(f, "btnSave"))
            Assert.Equal({Msg(GetType(FrmProxy), "หมายเลข Port ต้องเป็นตัวเลขเท่านั้น")}, shown)

            Find(Of TextBox)(f, "txtPort").Text = "3128"
            Answer(Sub() Click(f, "btnSave"))
            Assert.True(LocalSettings.Default.ProxyUsed)
            Assert.Equal("proxy.local", LocalSettings.Default.ProxyAddress)
            Assert.Equal(3128, LocalSettings.Default.ProxyPort)
        Finally
            LocalSettings.Default.ProxyUsed = False
            LocalSettings.Default.Save()
        End Try
    End Sub

    <Fact>
    Public Sub S04_LanguageSwitchesMessages()
        Try
            Dim login As New FrmLogin
            Click(login, "lblLang")
            Assert.Equal("en", LocalSettings.Default.SysCulture)
            Assert.Equal("Invalid password", Msg(GetType(FrmLogin), "รหัสผ่านไม่ถูกต้อง"))
            Click(login, "lblLang")
            Assert.Equal("th-TH", LocalSettings.Default.SysCulture)
            Assert.Equal("รหัสผ่านไม่ถูกต้อง", Msg(GetType(FrmLogin), "รหัสผ่านไม่ถูกต้อง"))
        Finally
            LocalSettings.Default.SysCulture = "th-TH"
        End Try
    End Sub

    <Fact>
    Public Sub S05_ThisPcRegisteredToLocationAndZone()
        Dim mac As String = Client.MacAddress
        Execute("delete from lib_virtualclient where clientid in (select clientid from lib_client where mcaddress=:p0)", mac)
        Execute("delete from lib_client where mcaddress=:p0", mac)
        Dim login As New FrmLogin
        Assert.True(Logon(login, Officer, Password))
        PublicVar.VirtualID = ""

        Dim asked As Integer = 0
        Dim first As KeyValuePair(Of String, String)
        Answer(Sub() first = CType(Invoke(login, "getVirtualID"), KeyValuePair(Of String, String)),
               handler:=Sub(dlg)
                            asked += 1
                            Register(dlg)
                        End Sub)
        Assert.Equal(1, asked)
        Assert.False(String.IsNullOrEmpty(first.Key))
        Assert.Equal("1", Scalar("select count(*) from lib_client a, lib_virtualclient b where a.clientid=b.clientid and mcaddress=:p0 and status=1 and vtcstatus=1", mac))

        ' Registered, the PC is found without asking again.
        Dim second As KeyValuePair(Of String, String)
        Answer(Sub() second = CType(Invoke(login, "getVirtualID"), KeyValuePair(Of String, String)), handler:=Sub(dlg) asked += 1)
        Assert.Equal(1, asked)
        Assert.Equal(first, second)
    End Sub

    <Fact>
    Public Sub S05_RegistrationShownAgainAndRenamed()
        LoginOnline()
        Dim mac As String = Client.MacAddress
        Dim zone As String = Scalar("select b.vtczoneid from lib_client a, lib_virtualclient b where a.clientid=b.clientid and mcaddress=:p0 and vtcstatus=1", mac)
        Dim f As New FrmRegistClient
        ' The profile menu's registration shows this PC's location and zone (none was selected).
        Assert.Equal(Scalar("select locationid from lib_vtczone where vtczoneid=:p0", zone), CStr(Find(Of ComboBox)(f, "cboLocation").SelectedValue))
        Assert.Equal(zone, CStr(Find(Of ComboBox)(f, "cboZone").SelectedValue))
        Find(Of TextBox)(f, "txtName").Text = "Renamed " & Now.Ticks
        Answer(Sub() Click(f, "btnSave"))
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal(Find(Of TextBox)(f, "txtName").Text, Scalar("select registname from lib_client where mcaddress=:p0 and status=1", mac))
    End Sub

    <Fact>
    Public Sub S05_ClientLimitStopsAnUnregisteredPc()
        Dim mac As String = Client.MacAddress
        Dim limit As String = Scalar("select value from lib_parameter where lower(key)='maxclient'")
        Try
            Execute("update lib_client set status=0 where mcaddress=:p0", mac)
            Execute("update lib_parameter set value=(select count(*) - 1 from lib_client where status=1) where lower(key)='maxclient'")
            Dim login As New FrmLogin
            Assert.True(Logon(login, Officer, Password))
            ' A PC with no active registration, a full client list: refused, no registration window.
            Execute("delete from lib_virtualclient where clientid in (select clientid from lib_client where mcaddress=:p0)", mac)
            Execute("delete from lib_client where mcaddress=:p0", mac)
            Dim asked As Boolean
            Dim result As Object = Nothing
            Dim shown = Answer(Sub() result = Invoke(login, "getVirtualID"), handler:=Sub(dlg) asked = True)
            Assert.False(asked)
            Assert.Equal("", CType(result, KeyValuePair(Of String, String)).Key & "")
            Assert.Equal({Msg(GetType(FrmLogin), "จำนวนเครื่องที่ลงทะเบียนใช้งาน ครบจำนวนสูงสุดแล้ว")}, shown)
        Finally
            Execute("update lib_parameter set value=:p0 where lower(key)='maxclient'", limit)
        End Try
    End Sub

    Private Shared Function OpenMain() As FrmMain
        LoginOnline()
        Dim main As New FrmMain
        PublicVar.MainForm = main
        main.Show()
        WaitFor(Function() main.MdiChildren.Length > 0)
        Return main
    End Function

    Private Shared Sub CloseMain(main As FrmMain)
        Answer(Sub() main.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub S06_MainWindowBuildsModuleBarAndOpensHome()
        Dim main = OpenMain()
        Try
            Dim modules = New Database.DbExecute().GetRows("select systemname from lib_systemcontrol where useflag=1 and menuorder>0 order by menuorder").
                AsEnumerable.Select(Function(r) r(0).ToString).ToList
            modules.Insert(0, "Home")
            Assert.Equal(modules, PublicVar.InstalledModule.Select(Function(m) m.ModuleName))
            Dim bar = Find(Of ToolStrip)(main, "ToolStrip1")
            Assert.Equal(modules.Select(Function(m) m & "  |"), bar.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            Assert.IsType(Of FrmHome)(main.MdiChildren.Single)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub S07_PinnedShortcutShownRenamedAndRemoved()
        Dim main = OpenMain()
        Try
            Dim pin = ShortcutForm.allPinMenu.First
            Assert.True(ShortcutForm.AddShortcut(pin.PinID, Member.Users.UserID, "My shortcut"))
            main.shortMenu.loadPinForm()
            Assert.Contains("My shortcut", main.shortMenu.Controls.OfType(Of Label).Select(Function(l) l.Text))

            Dim config As New FrmPinConfig
            Dim grid = Find(Of DataGridView)(config, "dgvIcon")
            grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("ColPinID").Value) = pin.PinID).Cells("ColTitle").Value = "Renamed"
            Click(config, "btnSave")
            Assert.Equal("Renamed", Scalar("select title from lib_pinrole where officerid=:p0 and pinid=:p1", Member.Users.UserID, pin.PinID.ToString))
            Assert.Contains("Renamed", main.shortMenu.Controls.OfType(Of Label).Select(Function(l) l.Text))

            Assert.True(ShortcutForm.RemoveShortcut(pin.PinID, Member.Users.UserID))
            Assert.Equal("0", Scalar("select count(*) from lib_pinrole where officerid=:p0 and pinid=:p1", Member.Users.UserID, pin.PinID.ToString))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub S07_PinOfARestoredWindowShownInThePanel()
        Execute("insert into lib_pinform (formid, formname, projectpath) values (90, 'FrmPrinter', 'ElveRix.exe')")
        Execute("insert into lib_pinlink (pinid, formid, icon) values (90, 90, 'Circulation100')")
        Dim main = OpenMain()
        Try
            Dim f As New FrmPrinter With {.MdiParent = main}
            f.Show()
            f.WindowState = FormWindowState.Normal
            ' The window's own pin, not the header's: the panel follows it.
            Click(f, "btnPin")
            Assert.Contains(f.Text, main.shortMenu.Controls.OfType(Of Label).Select(Function(l) l.Text))
            Click(f, "btnPin")
            Assert.DoesNotContain(f.Text, main.shortMenu.Controls.OfType(Of Label).Select(Function(l) l.Text))
        Finally
            CloseMain(main)
            Execute("delete from lib_pinrole where pinid=90")
            Execute("delete from lib_pinlink where pinid=90")
            Execute("delete from lib_pinform where formid=90")
        End Try
    End Sub

    <Fact>
    Public Sub S08_PrinterChosenPerPrintType()
        Dim f As New FrmPrinter
        f.Show()
        Try
            Dim types = Find(Of ListView)(f, "lsvType")
            Dim printers = Find(Of ListView)(f, "lsvPrinter")
            Assert.NotEmpty(printers.Items)
            types.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString.ToLower = "label").Selected = True
            printers.Items(0).Selected = True
            Click(f, "btnSave")
            Assert.Equal(printers.Items(0).Text, LocalSettings.Default.Printer_Label)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub S09_VersionOfShellAndModules()
        PublicVar.InstalledModule = New List(Of ModuleInfo) From {
            New ModuleInfo With {.ModuleID = "0", .ModuleName = "Home", .ExecutePath = ""},
            New ModuleInfo With {.ModuleID = "1", .ModuleName = "Circulation", .ExecutePath = "\Circulation\Circulation.exe"}}
        Dim f As New FrmVersion
        Dim table = Find(Of TableLayoutPanel)(f, "TableLayoutPanel1")
        WaitFor(Function() table.Controls.OfType(Of Label).Any(Function(l) l.Text = "Circulation"))
        Assert.Contains("Circulation", table.Controls.OfType(Of Label).Select(Function(l) l.Text))
        Assert.Equal(Scalar("select description from upd_version where versionname=:p0", LocalSettings.Default.Version),
                     Find(Of TextBox)(f, "txtDesc").Text)
    End Sub

    <Fact>
    Public Sub S10_LoginInformationShown()
        LoginOnline()
        Dim f As New FrmUserLogedIn
        f.Show()
        Try
            Assert.Equal(Officer, Find(Of TextBox)(f, "txtusername").Text.ToLower)
            Assert.NotEqual("", Find(Of TextBox)(f, "txtgrpname").Text)
            Assert.NotEqual("", Find(Of TextBox)(f, "txtlogintime").Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub S10_PasswordChanged_OldPasswordChecked()
        Assert.True(Logon(New FrmLogin, Officer, Password))
        Try
            Dim f As New FrmChangePassword
            Find(Of TextBox)(f, "txtOldPassword").Text = "wrong"
            Find(Of TextBox)(f, "txtNewPassword").Text = "n3w"
            Find(Of TextBox)(f, "txtConfirmPassword").Text = "n3w"
            Dim shown = Answer(Sub() Click(f, "btnSave"))
            Assert.Equal({Msg(GetType(FrmChangePassword), "รหัสผ่านเดิมไม่ถูกต้อง")}, shown)

            Find(Of TextBox)(f, "txtOldPassword").Text = Password
            Answer(Sub() Click(f, "btnSave"))
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.True(Logon(New FrmLogin, Officer, "n3w"))
        Finally
            Execute("update lib_ptofficer set password=:p0 where lower(username)=:p1", MD5.GetHast(Password), Officer)
        End Try
    End Sub

    <Fact>
    Public Sub S10_FontSizeAndEmailSettings()
        Dim main As New Form With {.Font = New Font("Tahoma", 9.75!)}
        PublicVar.MainForm = main
        Try
            Dim font As New FrmFontSize
            Find(Of NumericUpDown)(font, "nudFontSize").Value = 12D
            Click(font, "btnSave")
            Assert.Equal(12.0!, LocalSettings.Default.FontSize)
            Assert.Equal(12.0!, main.Font.Size)

            Dim mail As New FrmEmail
            Dim use = Find(Of CheckBox)(mail, "chkUseGMail")
            use.Checked = Not LocalSettings.Default.UseGMail
            Click(mail, "btnSave")
            Assert.Equal(use.Checked, LocalSettings.Default.UseGMail)
        Finally
            PublicVar.MainForm = Nothing
            LocalSettings.Default.FontSize = PublicVar.DefaultFontSize
            LocalSettings.Default.Save()
        End Try
    End Sub

    ''' <summary>The notes board after a login, with text added as a public note that every officer group sees.</summary>
    Private Shared Function AddPublicNote(text As String) As UscNote
        LoginOnline()
        Dim board As New UscNote
        board.loadNotes()
        Find(Of TextBox)(board, "txtNote").Text = text
        Find(Of RadioButton)(board, "rdbPublic").Checked = True
        ' Choosing public asks which officer groups see the note.
        Answer(Sub() Click(board, "rdbPublic"), handler:=Sub(dlg)
                                                           Click(dlg, "btnInUseAll")
                                                           Click(dlg, "btnOK")
                                                       End Sub)
        Click(board, "btnAdd")
        Return board
    End Function

    <Fact>
    Public Sub S11_NotesAddedSharedAndDeleted()
        Dim board = AddPublicNote("Stocktaking on Friday")

        Dim id As String = Scalar("select max(noteid) from lib_note where message='Stocktaking on Friday'")
        Assert.NotEqual("0", Scalar("select count(*) from lib_noteview where noteid=:p0", id))
        Dim item = Find(Of Panel)(board, "Panel2").Controls.OfType(Of UscNoteItem).Single(Function(n) Find(Of RichTextBox)(n, "rtbNote").Text = "Stocktaking on Friday")

        Answer(Sub() Invoke(item, "lnkDelete_LinkClicked", item, Nothing), DialogResult.Yes)
        Assert.Equal("0", Scalar("select available from lib_note where noteid=:p0", id))
        Assert.DoesNotContain(Find(Of Panel)(board, "Panel2").Controls.OfType(Of UscNoteItem), Function(n) Find(Of RichTextBox)(n, "rtbNote").Text = "Stocktaking on Friday")
    End Sub

    <Fact>
    Public Sub S11_EditedPublicNoteKeepsItsShares()
        Dim board = AddPublicNote("Inventory on Monday")
        Dim id As String = Scalar("select max(noteid) from lib_note where message='Inventory on Monday'")
        Dim shares As String = Scalar("select count(*) from lib_noteview where noteid=:p0", id)
        Assert.NotEqual("0", shares)

        ' Only the text changes; the viewer dialog is not opened again.
        Dim item = Find(Of Panel)(board, "Panel2").Controls.OfType(Of UscNoteItem).Single(Function(n) Find(Of RichTextBox)(n, "rtbNote").Text = "Inventory on Monday")
        Invoke(item, "lnkEdit_LinkClicked", item, Nothing)
        Find(Of TextBox)(board, "txtNote").Text = "Inventory on Tuesday"
        Click(board, "btnAdd")
        Assert.Equal("Inventory on Tuesday", Scalar("select message from lib_note where noteid=:p0", id))
        Assert.Equal(shares, Scalar("select count(*) from lib_noteview where noteid=:p0", id))
    End Sub

    <Fact>
    Public Sub S12_ClosingLogsOut()
        Dim main = OpenMain()
        Dim open As String = "select count(*) from lib_useronline where officerid=:p0 and clientid=:p1 and logoffdate is null"
        ' The sessions left open before were marked by this login and logged off: one is online.
        Assert.Equal("1", Scalar(open, Member.Users.UserID, PublicVar.ClientID))
        Answer(Sub() main.Close(), DialogResult.No)
        Assert.False(main.IsDisposed)
        Assert.Equal("1", Scalar(open, Member.Users.UserID, PublicVar.ClientID))
        CloseMain(main)
        ' Logged off with its date and time, the session leaves the online list for the history.
        Assert.Equal("0", Scalar(open, Member.Users.UserID, PublicVar.ClientID))
        Assert.Equal("0", Scalar("select count(*) from lib_useronline where officerid=:p0 and clientid=:p1 and logofftime is null", Member.Users.UserID, PublicVar.ClientID))
    End Sub

    <Fact>
    Public Sub S12_ExitRefusedAtTheLogOutQuestionKeepsTheLogin()
        Dim login As New FrmLogin
        login.Show()
        login.Hide()
        Dim main = OpenMain()
        Try
            Dim closing As New ComponentModel.CancelEventArgs
            Answer(Sub() Application.Exit(closing), DialogResult.No)
            Assert.True(closing.Cancel)
            ' Mono's exit disposed the hidden login, owner of every drop-down menu, before the
            ' main window refused.
            Assert.False(login.IsDisposed)
            Assert.False(main.IsDisposed)
        Finally
            CloseMain(main)
            login.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub S13_OfflineLoginAndModules()
        Dim login = LoginOnline()
        Assert.True(CBool(Invoke(login, "SetOfflineDatabase")))
        Dim offline As New FrmLogin
        Assert.False(Answer(Sub() Invoke(offline, "userLogonOffline", Officer, "wrong")).Count = 0)
        Dim ok As Boolean
        Answer(Sub() ok = CBool(Invoke(offline, "userLogonOffline", Officer, Password)))
        Assert.True(ok)
        PublicVar.OfflineMode = True
        Try
            Dim main As New FrmMain
            Assert.Equal({"Circulation", "Cataloging"}, PublicVar.InstalledModule.Select(Function(m) m.ModuleName))
            main.Dispose()
        Finally
            PublicVar.OfflineMode = False
        End Try
    End Sub

    <Fact>
    Public Sub S14_MaintenanceExpiryBanner()
        Dim main = OpenMain()
        Try
            ' The seed's maintenance has ended: the header turns red and shows the date.
            Dim banner = Find(Of Label)(main, "lblExpire")
            Assert.True(banner.Visible)
            Assert.StartsWith("Expire: ", banner.Text)
            Assert.Equal(Color.OrangeRed.ToArgb, Find(Of Control)(main, "uscHeader").BackColor.ToArgb)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub S15_NewerVersionForcesUpdate()
        Dim login As New FrmLogin
        Assert.False(CBool(Invoke(login, "HasNewVersion")))
        Assert.Equal("1", GetSetting("ElveRix", "Version", "uptodate"))
        Try
            Execute("insert into upd_version(versionid, versionname, builddate, times, activeflag) values((select max(versionid)+1 from upd_version), '2099.1.1', '20990101', 1, 1)")
            Assert.True(CBool(Invoke(login, "HasNewVersion")))
            Assert.Equal("0", GetSetting("ElveRix", "Version", "uptodate"))
            Assert.Equal("2099.1.1", GetSetting("ElveRix", "Version", "version"))
        Finally
            Execute("delete from upd_version where versionname='2099.1.1'")
        End Try
    End Sub
End Class
