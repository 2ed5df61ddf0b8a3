Imports BelsaVik
Imports BelsaVik.Database

''' <summary>Budgets, query-list columns and the printed reference lists.</summary>
Partial Public Class PolicyJobTests

    <Fact>
    Public Sub M18_ABudgetYearIsNeededAndTheNewBudgetIsListed()
        Dim year = (2600 + New Random().Next(300)).ToString
        Dim budget As New PolicyManagement.FrmBudgetMainConfig(PolicyManagement.OpenMode.New_Record)
        budget.Show()
        Session.Find(Of TextBox)(budget, "txtYear").Text = ""
        Assert.Single(Session.Answering("OK", Sub() Session.Find(Of Button)(budget, "btnSave").PerformClick()))
        Session.Find(Of TextBox)(budget, "txtYear").Text = year
        Session.Answering("OK", Sub() Session.Find(Of Button)(budget, "btnSave").PerformClick())
        budget.Close()
        Assert.Equal("0", Scalar("select status from lib_acqbudget where year=:y", New SQLParam(":y", year)))
        Dim form = Open("mnuPOAcqBudget")
        Dim list = Controls(form).OfType(Of PolicyManagement.UcBudgetList2).Single
        Assert.Contains(Session.Find(Of DataGridView)(list, "dgvBudget").Rows.Cast(Of DataGridViewRow), Function(r) Convert.ToString(r.Cells("Colyear").Value) = year)
        form.Close()
    End Sub

    <Fact>
    Public Sub M27_AListColumnNameMayNotRepeatWithinItsType()
        Dim form = Open("mnuPOList")
        Dim grid = Session.Find(Of DataGridView)(form, "dgvCreateList")
        Dim field = CStr(grid.Rows(0).Cells("ColFieldID").Value)
        Dim taken = CStr(grid.Rows(1).Cells("ColDisp").Value)
        Dim name As String = "Col " & Guid.NewGuid.ToString("N").Substring(0, 6)
        For Each pair In {Tuple.Create(taken, DialogResult.None), Tuple.Create(name, DialogResult.OK)}
            Dim config As New PolicyManagement.FrmCrlConfig(field)
            config.Show()
            Session.Find(Of TextBox)(config, "txtListName").Text = pair.Item1
            Session.Answering("OK", Sub() Session.Find(Of Button)(config, "btnSave").PerformClick())
            Assert.Equal(pair.Item2, config.DialogResult)
            config.Close()
        Next
        Assert.Equal(name, Scalar("select listfieldname from lib_crlfield where fieldid=:f", New SQLParam(":f", field)))
        form.Close()
    End Sub

    <Fact>
    Public Sub M28_ThePatronTypeListIsPrintedWithEveryType()
        Dim form = Open("mnuPOPTPatrontype")
        Dim report As DataTable = Nothing, path As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim doc = Application.OpenForms.OfType(Of PolicyManagement.FrmPOMemberDoc).FirstOrDefault
                               If doc Is Nothing OrElse Not doc.Visible Then Return
                               Dim viewer = Session.Find(Of Microsoft.Reporting.WinForms.ReportViewer)(doc, "ReportViewer1")
                               path = viewer.LocalReport.ReportPath
                               report = CType(viewer.LocalReport.DataSources(0).Value, DataTable)
                               doc.Close()
                           End Sub
        t.Start()
        Try
            Item(form, "tsbPrint").PerformClick()
        Finally
            t.Stop()
        End Try
        Assert.True(IO.File.Exists(path))
        Assert.Equal(Scalar("select count(*) from lib_pttype where pttypestatus='1'"), report.Rows.Count.ToString)
        form.Close()
    End Sub
End Class
