''' <summary>
''' Z39.50 copy cataloguing (C04): FrmZSearch searches the servers of lib_zserver (Zebra, as test.sh
''' starts it) for a record that the index service put there.
''' </summary>
Public Class Z3950SearchTests
    Public Sub New()
        Session.SignIn()
    End Sub

    <Fact>
    Public Sub C04_SearchFindsTheIndexedRecord()
        Dim word As String = "w" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim bibid As String = AddBib("008|  |670101s2567    th            000 0 tha d", "245|10|$aCopy " & word & " /")
        Assert.True(New BelsaVik.IndexZ39.Service().SpecificUpdate(bibid))

        Dim f As New Cataloging.FrmZSearch("Title", word)
        f.Show()
        Dim grid = Session.Find(Of DataGridView)(f, "dgvSearch")
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColAddress").Value) = "127.0.0.1")
        row.Cells("ColChk").Value = True
        Dim search = Session.Find(Of Button)(f, "btnSearch")
        search.PerformClick()
        Session.WaitFor(Function() search.Parent.Controls("btnClose").Enabled)

        Assert.Equal("1/1", CStr(row.Cells("ColCount").Value))
        Assert.Equal(1, f.getResult.Count)
        Assert.Contains("Copy " & word, Text.Encoding.UTF8.GetString(f.getResult(0).Data))
        f.Close()
        ' Opened as the Z client's Open does, the copy is saved as a new record
        Dim editor As New Cataloging.FrmMarcEditor(BelsaVik.RecordSource.Zbib)
        editor.getForm(f.getResult(0).Data, BelsaVik.OpenBibMode.Copy)
        editor.Show()
        Dim save = editor.GetType.GetMethod("mnuEditor_MenuSaveRecord", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim asked = Session.Answering("OK", Sub() save.Invoke(editor, Nothing))
        Dim copy As String = CType(editor, BelsaVik.ItfMarcEditor).BibID
        Assert.True(copy.StartsWith("b") AndAlso copy <> bibid, String.Join(" | ", asked))
        editor.Close()
    End Sub

    <Fact>
    Public Sub C04_QuotedTermIsSearched()
        Dim word As String = "w" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Assert.True(New BelsaVik.IndexZ39.Service().SpecificUpdate(AddBib("008|  |670101s2567    th            000 0 tha d", "245|10|$aCopy """ & word & """ /")))
        Dim f As New Cataloging.FrmZSearch("Title", """" & word & """")
        f.Show()
        Dim row = Session.Find(Of DataGridView)(f, "dgvSearch").Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColAddress").Value) = "127.0.0.1")
        row.Cells("ColChk").Value = True
        Dim search = Session.Find(Of Button)(f, "btnSearch")
        search.PerformClick()
        Session.WaitFor(Function() search.Parent.Controls("btnClose").Enabled)
        Assert.Equal("1/1", CStr(row.Cells("ColCount").Value))
        f.Close()
    End Sub
End Class
