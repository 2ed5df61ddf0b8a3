Imports BelsaVik.Database

''' <summary>A04's import: a sheet of titles read into the worklist's import dialog and saved.</summary>
Partial Public Class WorklistGiftsThanksTests
    <Fact>
    Public Sub A04_SheetRowsListedAndTheTickedOnesImportedIntoTheWorklist()
        Dim tag = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "acqimport" & tag & ".xlsx")
        Dim rows = {New Object() {"TITLE", "AUTHOR", "ISN", "UNIT", "NOTE", "Year", "Edition", "Reason", "VENDOR", "EXPIREDATE", "QUANTITY", "COPY", "PRICE", "NET PRICE"},
                    New Object() {"ป่าชายเลนไทย " & tag, "สมชาย ใจดี", "9789740000103", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 2, 1, 250, 200},
                    New Object() {"Thai Mangroves " & tag, "Somchai Jaidee", "9789740000110", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 300, 280},
                    New Object() {"ไม่มีเลขมาตรฐาน " & tag, "สมชาย ใจดี", "", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 100, 90}}
        Using book As New OfficeOpenXml.ExcelPackage()
            Dim sheet = book.Workbook.Worksheets.Add("Books")
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    sheet.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            book.SaveAs(New IO.FileInfo(file))
        End Using
        Dim form = Open("FastACQDash")
        Dim counts As String() = Nothing
        Dim import = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgImportFile", Sub(d)
                                  Session.Raise(d, "tsbType_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(d, "tsbBrowse_Click", Nothing, EventArgs.Empty)
                                  For Each r As DataGridViewRow In Field(Of DataGridView)(d, "dgvResource").Rows
                                      r.Cells("ColCheckBox").Value = CStr(r.Cells("ColISN").Value) <> ""
                                  Next
                                  Session.Raise(d, "tsbBudget_Click", Nothing, EventArgs.Empty)
                                  counts = {Session.Find(Of Control)(d, "btAll").Text, Session.Find(Of Control)(d, "btPassed").Text, Session.Find(Of Control)(d, "btBlock").Text}
                                  Session.Raise(d, "tsbImport_Click", Nothing, EventArgs.Empty)
                                  If d.Visible Then d.Close()
                              End Sub},
            {"DlgSelectType", Sub(d)
                                  If Field(Of String)(d, "TypeButton") = "SetType" Then Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbSelected"), 1)
                                  Session.Raise(d, "btSetType_Click", Nothing, EventArgs.Empty)
                              End Sub},
            {"DialogForm", Sub(d)
                               d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                               d.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                           End Sub},
            {"DlgProcessAnalysis", Sub(d)
                                   End Sub},
            {"DlgSelectBudgetUnit", UnitOne}}
        Dim asked = Run("No", Sub() Session.Raise(form, "tsImport_Click", Nothing, EventArgs.Empty), import)
        IO.File.Delete(file)
        ' The row without its ISBN, which the book type requires, is listed but blocked; the saved
        ' rows take the budget unit chosen and the vendor the sheet names.
        Assert.Equal({"All (3)", "Passed (2)", "Block (1)"}, counts)
        Assert.True(Scalar("select count(*) from lib_acqrecord where title like :t and unitid = 1 and vdid = 1", New SQLParam(":t", "%" & tag)) = "2", String.Join(" | ", asked))
        Assert.Equal("2", Scalar("select quantity from lib_acqrecord where title = :t", New SQLParam(":t", "ป่าชายเลนไทย " & tag)))
        Dim listed = Field(Of DataGridView)(form, "dgvProcurement").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).ToList
        Assert.Contains("Thai Mangroves " & tag, listed)
        form.Close()
    End Sub
    <Fact>
    Public Sub A04_ImportedRowsLeaveTheImportListAndTheRestStayToImportLater()
        Dim tag = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "acqimport" & tag & ".xlsx")
        Dim rows = {New Object() {"TITLE", "AUTHOR", "ISN", "UNIT", "NOTE", "Year", "Edition", "Reason", "VENDOR", "EXPIREDATE", "QUANTITY", "COPY", "PRICE", "NET PRICE"},
                    New Object() {"ป่าโกงกาง " & tag, "สมชาย ใจดี", "9789740000127", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 250, 200},
                    New Object() {"Mangrove Birds " & tag, "Somchai Jaidee", "9789740000134", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 300, 280}}
        Using book As New OfficeOpenXml.ExcelPackage()
            Dim sheet = book.Workbook.Worksheets.Add("Books")
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    sheet.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            book.SaveAs(New IO.FileInfo(file))
        End Using
        Dim form = Open("FastACQDash")
        Dim left As List(Of String) = Nothing
        Dim import = New Dictionary(Of String, Action(Of Form)) From {
            {"DlgImportFile", Sub(d)
                                  Session.Raise(d, "tsbType_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(d, "tsbBrowse_Click", Nothing, EventArgs.Empty)
                                  Dim grid = Field(Of DataGridView)(d, "dgvResource")
                                  For Each r As DataGridViewRow In grid.Rows
                                      r.Cells("ColCheckBox").Value = CStr(r.Cells("ColTitle").Value).StartsWith("ป่า")
                                  Next
                                  Session.Raise(d, "tsbBudget_Click", Nothing, EventArgs.Empty)
                                  Session.Raise(d, "tsbImport_Click", Nothing, EventArgs.Empty)
                                  left = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).ToList
                                  If d.Visible Then d.Close()
                              End Sub},
            {"DlgSelectType", Sub(d)
                                  If Field(Of String)(d, "TypeButton") = "SetType" Then Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbSelected"), 1)
                                  Session.Raise(d, "btSetType_Click", Nothing, EventArgs.Empty)
                              End Sub},
            {"DialogForm", Sub(d)
                               d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                               d.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                           End Sub},
            {"DlgProcessAnalysis", Sub(d)
                                   End Sub},
            {"DlgSelectBudgetUnit", UnitOne}}
        ' Yes: the rows not ticked stay in the dialog to be imported later; the saved one leaves it.
        Dim asked = Run("Yes", Sub() Session.Raise(form, "tsImport_Click", Nothing, EventArgs.Empty), import)
        IO.File.Delete(file)
        Assert.True(left IsNot Nothing AndAlso left.SequenceEqual({"Mangrove Birds " & tag}), String.Join(" | ", asked))
        Assert.Equal("1", Scalar("select count(*) from lib_acqrecord where title like :t", New SQLParam(":t", "%" & tag)))
        form.Close()
    End Sub
    <Fact>
    Public Sub A04_RowGivenItsMissingLocationLeavesTheBlockedList()
        Dim tag = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "acqimport" & tag & ".xlsx")
        Dim rows = {New Object() {"TITLE", "AUTHOR", "ISN", "UNIT", "NOTE", "Year", "Edition", "Reason", "VENDOR", "EXPIREDATE", "QUANTITY", "COPY", "PRICE", "NET PRICE"},
                    New Object() {"ป่าพรุ " & tag, "สมชาย ใจดี", "9789740000141", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 250, 200},
                    New Object() {"Peat Swamps " & tag, "Somchai Jaidee", "", "เล่ม", "", "2567", "1", "", "บริษัท ศูนย์หนังสือ จำกัด", "", 1, 1, 300, 280}}
        Using book As New OfficeOpenXml.ExcelPackage()
            Dim sheet = book.Workbook.Worksheets.Add("Books")
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    sheet.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            book.SaveAs(New IO.FileInfo(file))
        End Using
        ' The book type asks for a location as well, so both rows are blocked until one is set.
        Dim need = Scalar("select necessaryfield from lib_acqrectype where acqrectypeid = 1")
        db.Execute("update lib_acqrectype set necessaryfield = :n where acqrectypeid = 1", New SQLParam(":n", need & "Location/"))
        Dim left As List(Of String) = Nothing
        Dim asked As New List(Of String)
        Try
            Dim form = Open("FastACQDash")
            Dim import = New Dictionary(Of String, Action(Of Form)) From {
                {"DlgImportFile", Sub(d)
                                      Session.Raise(d, "tsbType_Click", Nothing, EventArgs.Empty)
                                      Session.Raise(d, "tsbBrowse_Click", Nothing, EventArgs.Empty)
                                      Dim grid = Field(Of DataGridView)(d, "dgvResource")
                                      For Each r As DataGridViewRow In grid.Rows
                                          r.Cells("ColCheckBox").Value = True
                                      Next
                                      Session.Raise(d, "tsbBudget_Click", Nothing, EventArgs.Empty)
                                      Session.Raise(d, "btBlock_Click", Nothing, EventArgs.Empty)
                                      For Each r As DataGridViewRow In grid.Rows
                                          r.Cells("ColCheckBox").Value = CStr(r.Cells("ColTitle").Value).StartsWith("ป่า")
                                      Next
                                      Session.Raise(d, "tsbLocation_Click", Nothing, EventArgs.Empty)
                                      left = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColTitle").Value)).ToList
                                      If d.Visible Then d.Close()
                                  End Sub},
                {"DlgSelectType", Sub(d)
                                      If Field(Of String)(d, "TypeButton") = "SetType" Then Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbSelected"), 1)
                                      If Field(Of String)(d, "TypeButton") = "SetLocation" Then Global.Acquisition.ComboValue.SelectValue(Session.Find(Of ComboBox)(d, "cbbSelected"), 1)
                                      Session.Raise(d, "btSetType_Click", Nothing, EventArgs.Empty)
                                  End Sub},
                {"DialogForm", Sub(d)
                                   d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   d.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                               End Sub},
                {"DlgProcessAnalysis", Sub(d)
                                       End Sub},
                {"DlgSelectBudgetUnit", UnitOne}}
            asked = Run("No", Sub() Session.Raise(form, "tsImport_Click", Nothing, EventArgs.Empty), import)
            form.Close()
        Finally
            db.Execute("update lib_acqrectype set necessaryfield = :n where acqrectypeid = 1", New SQLParam(":n", need))
            IO.File.Delete(file)
        End Try
        ' The row with its ISBN passes once its location is set and leaves the blocked list; the
        ' row without one stays.
        Assert.True(left IsNot Nothing AndAlso left.SequenceEqual({"Peat Swamps " & tag}), String.Join(" | ", If(left, New List(Of String))) & " / " & String.Join(" | ", asked))
    End Sub
End Class
