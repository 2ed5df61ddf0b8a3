''' <summary>
''' SpineLabel.genLabel draws a spine label: the library's name, the barcode and the call number
''' under the colour bands of its class (lib_callnofirst, lib_callnosecond).
''' </summary>
Public Class SpineLabelTests
    Public Sub New()
        Database.DbConfig.Server = "127.0.0.1"
        Database.DbConfig.Service = If(Environment.GetEnvironmentVariable("ELVERIX_DB"), "wulibph4")
        Database.DbConfig.DbUser = "dbalib"
        Database.DbConfig.DBPwd = "<DB_PASSWORD>"
    End Sub

    <Fact>
    Public Sub DrawsTheCallNumberUnderItsClassColours()
        Dim db As New Database.DbExecute
        db.Execute("insert into lib_callnofirst (cnfirstid, cnfirstcode, cnfirstcolor) values (9001, '800', '#FF0000')")
        db.Execute("insert into lib_callnosecond (cnsecid, cnfirstid, cnseccode, cnseccolor) values (9002, 9001, '820', '#0000FF')")
        Try
            Dim t As New LabelSetting
            Dim label As Bitmap = CType(SpineLabel.genLabel(t, "10108820561234", "823.914 S", "2", "1", "", ""), Bitmap)
            Dim name As Integer = CInt(SpineLabel.cm2px(t.nWidth)), barcode As Integer = CInt(SpineLabel.cm2px(t.bWidth))
            Assert.Equal(New Size(name + barcode + CInt(SpineLabel.cm2px(t.cWidth)), CInt(SpineLabel.cm2px(t.cHeight))), label.Size)
            Dim band As Integer = CInt(SpineLabel.cm2px(t.cBarHeight))
            Dim x As Integer = name + barcode + 10
            Assert.Equal(Color.Red.ToArgb, label.GetPixel(x, band \ 2).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, label.GetPixel(x, band + band \ 2).ToArgb)
            Assert.Equal(Color.White.ToArgb, label.GetPixel(x, 2 * band + band \ 2).ToArgb)
            Dim dark = Function(left As Integer, right As Integer, top As Integer) Enumerable.Range(left, right - left).Any(Function(px) Enumerable.Range(top, label.Height - top - 1).Any(Function(py) label.GetPixel(px, py).GetBrightness < 0.5))
            Assert.True(dark(name + barcode + 2, label.Width - 2, 3 * band + 1), "no call number under the bands")
            Assert.True(dark(name + 2, name + barcode - 2, 1), "no barcode")
        Finally
            db.Execute("delete from lib_callnosecond where cnsecid=9002")
            db.Execute("delete from lib_callnofirst where cnfirstid=9001")
        End Try
    End Sub
End Class
