Imports BelsaVik.Database

''' <summary>
''' On a parallel site (parameter isParallelSite) the item screen keeps its copies in the parallel
''' site's catalogue too, through walaiclm3service (the stand-in on 127.0.0.1:8092).
''' </summary>
Public Class ParallelSiteTests
    Private ReadOnly db As New DbExecute

    Private Sub SetParallelSite(ByVal value As String)
        db.Execute("update lib_parameter set value=:v where lower(key)='isparallelsite'", New SQLParam(":v", value))
    End Sub

    <Fact>
    Public Sub ItemOfANewRecordIsKeptOnTheParallelSite()
        Dim jobs As New CatalogingJobTests
        Dim title As String = "คู่ขนาน " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim bibid As String = jobs.NewRecord(title)
        Dim barcode As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 10)
        ' The parameter is read from lib_parameter at each call
        SetParallelSite("TRUE")
        Try
            ' The first copy creates the record on the parallel site (CreateBib, AddIndex) and adds
            ' the copy there (ExistBarcode, AddItem)
            Dim f As New Cataloging.FrmItem(bibid, "", BelsaVik.OpenMode.Insert)
            f.Show()
            Session.Find(Of TextBox)(f, "txtBarcode").Text = barcode
            Session.Find(Of ComboBox)(f, "cmbCallNo").Text = "QA76 .P3"
            Session.Answering("OK", Sub() Session.Raise(f, "btnSuccess_Click", Nothing, EventArgs.Empty))
            f.Close()
            Dim bibid2_0 As String = db.GetResult("select bibid from lib_acqlinkbibid where mybibid=:b", New SQLParam(":b", bibid))
            Assert.NotEqual("", bibid2_0)
            Assert.Equal("1", db.GetResult("select count(*) from lib_item where bibid=:b and barcode=:c", New SQLParam(":b", bibid), New SQLParam(":c", barcode)))

            ' The next copy shows the parallel site's record and call numbers (GetBibBasicInfo,
            ' GetCallNoByBib) and is refused the same barcode there
            f = New Cataloging.FrmItem(bibid, "", BelsaVik.OpenMode.Insert)
            f.Show()
            Dim header = Session.Find(Of DataGridView)(f, "dgvHeader")
            Assert.Equal(bibid2_0, CStr(header.Rows(0).Cells(1).Value))
            Assert.Equal(title, CStr(header.Rows(1).Cells(1).Value))
            Assert.Contains("QA76 .P3", Session.Find(Of ComboBox)(f, "cmbCallNo").Items.Cast(Of String))
            Session.Find(Of TextBox)(f, "txtBarcode").Text = barcode
            Assert.Contains(Session.Answering("OK", Sub() Session.Raise(f, "btnSuccess_Click", Nothing, EventArgs.Empty)), Function(m) m.Contains("รหัสบาร์โค้ดซ้ำ"))
            f.Close()

            ' The record's item list shows the parallel site's copies (GetItemByBib)
            Dim list As New Cataloging.FrmItemList
            list.getForm(bibid)
            Assert.Equal(bibid2_0, CStr(Session.Find(Of DataGridView)(list, "dgvHeader").Rows(0).Cells(1).Value))
            Assert.Contains(Session.Find(Of DataGridView)(list, "dgvItem").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColBarcode").Value) = barcode)
            list.Close()
        Finally
            SetParallelSite("FALSE")
        End Try
    End Sub

End Class
