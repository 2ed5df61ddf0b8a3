Imports BelsaVik.Database

''' <summary>The dialogs of officers (M02), the acquisition policy (M17) and its budget sources (M18).</summary>
Partial Public Class PolicyJobTests

    <Fact>
    Public Sub M02_PasswordBoxesOfSpacesLeaveTheOfficersPassword()
        Dim id = Scalar("select officerid from lib_ptofficer where username='admin'")
        Dim kept = Scalar("select password from lib_ptofficer where officerid=:id", New SQLParam(":id", id))
        Dim officer As New PolicyManagement.FrmOfficer(id)
        officer.Show()
        Session.Find(Of TextBox)(officer, "txtPassword").Text = "  "
        Session.Find(Of TextBox)(officer, "txtconfirmPassword").Text = "  "
        ' The group and status as stored, the first of each list.
        Session.Find(Of ComboBox)(officer, "cboOfficerGroup").SelectedIndex = 0
        Session.Find(Of ComboBox)(officer, "cboStatus").SelectedIndex = 0
        Session.Answering("OK", Sub() Session.Find(Of Button)(officer, "btnSave").PerformClick())
        Assert.Equal(DialogResult.OK, officer.DialogResult)
        Assert.Equal(kept, Scalar("select password from lib_ptofficer where officerid=:id", New SQLParam(":id", id)))
        officer.Close()
    End Sub

    <Fact>
    Public Sub M18_ABudgetSourcesEnglishNameChangesAlone()
        Dim name As String = "Source " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim source As New PolicyManagement.FrmPOACQBudgetsource("", 1)
        source.Show()
        Session.Find(Of TextBox)(source, "txtBGSourceName").Text = name
        Session.Find(Of Button)(source, "btnOkSave").PerformClick()
        Assert.Equal(DialogResult.OK, source.DialogResult)
        source.Close()
        Dim id = Scalar("select bgsourceid from lib_acqbudgetsource where bgsourcename=:n", New SQLParam(":n", name))
        Dim edit As New PolicyManagement.FrmPOACQBudgetsource(id, 3)
        edit.Show()
        Session.Find(Of TextBox)(edit, "txtBGSourceNameEng").Text = "Grant"
        ' The status as stored: inactive, the first of the list.
        Session.Find(Of ComboBox)(edit, "cboStatus").SelectedIndex = 0
        Assert.Empty(Session.Answering("OK", Sub() Session.Find(Of Button)(edit, "btnOkSave").PerformClick()))
        Assert.Equal("Grant", Scalar("select bgsourcenameeng from lib_acqbudgetsource where bgsourceid=:id", New SQLParam(":id", id)))
        edit.Close()
    End Sub

    <Fact>
    Public Sub M17_ANewDefaultExaminingTeamIsTheOnlyDefault()
        Dim name As String = "Team " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim team As New PolicyManagement.FrmPOAcqAddExamin("", 1)
        team.Show()
        Session.Find(Of TextBox)(team, "txtTeam").Text = name
        Session.Find(Of CheckBox)(team, "ckbDefault").Checked = True
        ' One member, with the first position, as the patron search and the position list leave him.
        team.GetType.GetMethod("Load_Position", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(team, Nothing)
        Dim grid = Session.Find(Of DataGridView)(team, "dgvExamineInTeam")
        grid.Rows.Add("1", "", Scalar("select min(memberid) from lib_ptmember"), Nothing)
        grid.Rows(0).Cells("ColPosition").Value = CType(grid.Columns("ColPosition"), DataGridViewComboBoxColumn).Items(0)
        Session.Answering("OK", Sub() Session.Find(Of Button)(team, "btnSave").PerformClick())
        Assert.Equal(DialogResult.OK, team.DialogResult)
        Assert.Equal(name, Scalar("select listagg(excteamdesc, ',') within group (order by excteamid) from lib_acqexaminteam where defaultflag=1"))
        Assert.Equal("1", Scalar("select count(*) from lib_acqinteam i join lib_acqexaminteam e on e.excteamid=i.excteamid where e.excteamdesc=:n", New SQLParam(":n", name)))
    End Sub

    <Fact>
    Public Sub M17_ACashLimitThatIsNoNumberIsAskedForAgain()
        Dim form = Open("mnuPOAcq")
        Session.Find(Of TabControl)(form, "TCPOACQMain").SelectedTab = Session.Find(Of TabPage)(form, "tpCashPolicy")
        Session.Find(Of TabControl)(form, "tabSubCash").SelectedTab = Session.Find(Of TabPage)(form, "tbCash")
        Session.Find(Of TextBox)(form, "txtACQCashNormal").Text = "1.2.3"
        Session.Find(Of TextBox)(form, "txtACQCashMaxLimit").Text = "500"
        Dim said = Session.Answering("OK", Sub() Session.Find(Of Button)(form, "btnSaveCashPolicy").PerformClick())
        Assert.Equal({"กรุณาระบุวงเงินการจัดซื้อกรณีเร่งด่วน (เบิกเงินสด)มากกว่า 0"}, said)
        form.Close()
    End Sub

    <Fact>
    Public Sub M17_AClaimPeriodTooLargeForANumberKeepsTheStoredOne()
        Dim kept = Scalar("select claimperiod from lib_acqclaimpolicy where claimtype='book'")
        Dim form = Open("mnuPOAcq")
        Session.Find(Of TabControl)(form, "TCPOACQMain").SelectedTab = Session.Find(Of TabPage)(form, "tpCashPolicy")
        Session.Find(Of TabControl)(form, "tabSubCash").SelectedTab = Session.Find(Of TabPage)(form, "tbClaim")
        Session.Find(Of TextBox)(form, "txtClaimPeriod").Text = "99999999999999999999"
        Session.Answering("Yes", Sub() Session.Find(Of Button)(form, "cmdAddClaimA").PerformClick())
        Assert.Equal(kept, Scalar("select claimperiod from lib_acqclaimpolicy where claimtype='book'"))
        form.Close()
    End Sub
End Class
