Imports BelsaVik.Database

''' <summary>
''' The cataloguing jobs (C01-C13), each opened from its menu node as the shell's drop-down does,
''' against the stand-in database.
''' </summary>
Public Class CatalogingJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Cataloging.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Cataloging.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    Private Shared Sub Run(ByVal form As Object, ByVal handler As String)
        Dim m = form.GetType.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Try
            m.Invoke(form, Nothing)
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Sets the data of the worksheet's first row of that tag.</summary>
    Private Shared Sub SetField(ByVal grid As DataGridView, ByVal tag As String, ByVal data As String)
        grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColTag").Value) = tag).Cells("ColData").Value = data
    End Sub

    <Fact>
    Public Sub C03_NewRecordIsSavedAndIndexed()
        Dim editor As Form = Nothing
        Assert.Empty(Session.Answering("OK", Sub() editor = Session.OpenFromMenu(menu, "nodeNewBib")))
        Dim grid = Session.Find(Of DataGridView)(editor, "dgvWorkSheet")
        Dim title As String = "การทำรายการ " & Guid.NewGuid.ToString("N").Substring(0, 6)
        SetField(grid, "245", "$a" & title & " /$cสมชาย ใจดี")
        SetField(grid, "100", "$aสมชาย ใจดี")
        Dim asked = Session.Answering("OK", Sub() Run(editor, "mnuEditor_MenuSaveRecord"))
        Dim bibid As String = CType(editor, BelsaVik.ItfMarcEditor).BibID
        Assert.True(bibid.StartsWith("b"), String.Join(" | ", asked))
        Assert.Equal("1", Scalar("select count(*) from lib_bibleader where bibid=:b", New SQLParam(":b", bibid)))
        Assert.Contains(title, Scalar("select subfield from lib_bibdirdf where bibid=:b and tagid='245'", New SQLParam(":b", bibid)))
        ' The save updates the search index: the title heading posts to the new record.
        Assert.Equal("1", Scalar("select count(*) from lib_ptitle p, lib_ititle i where p.indexid=i.indexid and p.bibid=:b and i.phrasedisplay like :t", New SQLParam(":b", bibid), New SQLParam(":t", title & "%")))
        editor.Close()
    End Sub
End Class
