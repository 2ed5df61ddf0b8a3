''' <summary>
''' The rules the patron jobs rest on: generated patron codes, card priority, and what importing a
''' known patron again leaves alone.
''' </summary>
Public Class PatronRuleTests
    Private ReadOnly db As New DbExecute

    Public Sub New()
        Session.SignIn()
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    Private Shared Function NewCard(form As Form) As Patron.UCUser
        Return CType(Session.Find(Of TabControl)(form, "tabUsers").TabPages(0).Controls(0), Patron.UCUser)
    End Function

    <Fact>
    Public Sub AGeneratedCodeContinuesTheYearsNumbers()
        Dim year As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True).Substring(0, 4)
        Dim last As String = Scalar("select max(barcode) from lib_ptuser where barcode like :y", New SQLParam(":y", year & "%"))
        Dim number As Integer = If(last = "", 0, CInt(last.Substring(4, 5)))
        Dim form = Session.OpenFromMenu(New Patron.FrmMenu, "mnuPTAdd")
        Dim card = NewCard(form)
        Session.Raise(card, "btnGenBarcode_Click", Nothing, EventArgs.Empty)
        Assert.Equal(year & (number + 1).ToString("00000"), Session.Find(Of TextBox)(card, "txtUsercode").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub APriorityBelongsToOneCardOfAPatron()
        Dim mid As String = Scalar("select nvl(max(memberid),0)+1 from lib_ptmember")
        Dim uid As Integer = CInt(Scalar("select nvl(max(userid),0)+1 from lib_ptuser"))
        db.Execute("insert into lib_ptmember (memberid, prefixid, fnamethai) values (:m, 1, 'สองบัตร')", New SQLParam(":m", mid))
        For Each card In {uid, uid + 1}
            db.Execute("insert into lib_ptuser (userid, memberid, barcode, username, pttypeid, locationid, userstatus, status, locked, priority, ddlocationid) values (:u, :m, :b, :n, 1, 1, 1, 1, 0, :p, 1)",
                       New SQLParam(":u", card.ToString), New SQLParam(":m", mid), New SQLParam(":b", "R" & card), New SQLParam(":n", "r" & card), New SQLParam(":p", If(card = uid, "1", "0")))
        Next
        Dim editor = CType(Activator.CreateInstance(GetType(Patron.FrmPTMember)), BelsaVik.ItfPatronUser)
        Dim form As Form = editor.getForm(BelsaVik.OpenMode.Edit, (uid + 1).ToString)
        form.Show()
        Application.DoEvents()
        Dim second = CType(Session.Find(Of TabControl)(form, "tabUsers").SelectedTab.Controls(0), Patron.UCUser)
        Session.Raise(second, "btnPriority_Click", Nothing, EventArgs.Empty)
        Dim said = Session.Answering("OK", Sub() Session.Raise(form, "tsbSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("ลำดับความสำคัญซ้ำกับบัตรอื่นของสมาชิก", said)
        ' The second card takes the next priority instead.
        Session.Raise(second, "btnPriority_Click", Nothing, EventArgs.Empty)
        said = Session.Answering("OK", Sub() Session.Raise(form, "tsbSave_Click", Nothing, EventArgs.Empty))
        Assert.Contains("บันทึกข้อมูลสำเร็จ", said)
        Assert.Equal("2", Scalar("select priority from lib_ptuser where userid = :u", New SQLParam(":u", (uid + 1).ToString)))
        form.Close()
    End Sub

    ''' <summary>Imports the file through the import screen, pressing OK in its check and Yes to All when asked to replace.</summary>
    Private Shared Sub Import(file As String, group As String)
        Dim form = Session.OpenFromMenu(New Patron.FrmMenu, "mnuPTImport")
        Dim combo = Session.Find(Of ComboBox)(form, "cboPTGroup")
        combo.SelectedValue = group
        Session.Raise(form, "cboPTGroup_SelectionChangeCommitted", combo, EventArgs.Empty)
        Dim press As New Timer With {.Interval = 200}
        AddHandler press.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       Dim b = f.Controls.Find(If(TypeOf f Is Patron.FrmVerifyImport, "btnOk", "YestoAll"), True).OfType(Of Button).FirstOrDefault
                                       If b IsNot Nothing AndAlso (TypeOf f Is Patron.FrmVerifyImport OrElse TypeOf f Is Patron.FrmDlgConfirm) Then f.Invoke(Sub() b.PerformClick())
                                   Next
                               End Sub
        press.Start()
        Session.Answering("OK", Sub()
                                    Session.Raise(form, "btnBrowse_Click", Nothing, EventArgs.Empty)
                                    Session.Raise(form, "tsbImport_Click", Nothing, EventArgs.Empty)
                                End Sub, file)
        press.Stop()
        form.Close()
    End Sub

    <Fact>
    Public Sub ImportingAKnownPatronAgainKeepsHisLockAndStatus()
        Dim code As String = "K" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), code & ".csv")
        IO.File.WriteAllLines(file, {"BARCODE,FNAMETHAI,PTTYPEID", code & ",ครั้งแรก,4"}, Text.Encoding.GetEncoding(874))
        Import(file, "3")
        Dim uid As String = Scalar("select userid from lib_ptuser where barcode = :b", New SQLParam(":b", code))
        Assert.Equal("10", Scalar("select userstatus || locked from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
        db.Execute("update lib_ptuser set userstatus = 3, locked = 1 where userid = :u", New SQLParam(":u", uid))
        IO.File.WriteAllLines(file, {"BARCODE,FNAMETHAI,PTTYPEID", code & ",ครั้งที่สอง,4"}, Text.Encoding.GetEncoding(874))
        Import(file, "3")
        Assert.Equal("ครั้งที่สอง", Scalar("select m.fnamethai from lib_ptuser u join lib_ptmember m on m.memberid = u.memberid where u.userid = :u", New SQLParam(":u", uid)))
        Assert.Equal("31", Scalar("select userstatus || locked from lib_ptuser where userid = :u", New SQLParam(":u", uid)))
    End Sub

    <Fact>
    Public Sub AnImportFileInUtf8KeepsItsThaiNames()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "utf8" & Guid.NewGuid.ToString("N") & ".csv")
        IO.File.WriteAllText(file, "BARCODE,FNAMETHAI" & vbCrLf & "U1,สมศรี" & vbCrLf, New Text.UTF8Encoding(False))
        Assert.Equal("สมศรี", Patron.FrmVerifyImport.ReadFile(file).Rows(0)("FNAMETHAI"))
        IO.File.Delete(file)
    End Sub
End Class
