Imports BelsaVik.Database

''' <summary>
''' The circulation jobs, each opened from its menu node as the shell's drop-down does, with the
''' seeded patrons (P1001...) and items (CIR0001...) of db/seed/circulation.sql.
''' </summary>
Public Class CirJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Circulation.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New Global.Circulation.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>The screen's own control of that name (its designer field).</summary>
    Private Shared Function Ctl(Of T)(form As Form, name As String) As T
        Return CType(form.GetType.GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(form), T)
    End Function

    Private Shared Sub Enter(form As Form, box As String, text As String)
        Dim tb = Ctl(Of TextBox)(form, box)
        tb.Text = text
        Session.Raise(form, box & "_KeyDown", tb, New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub CheckingOutLendsTheScannedItemToThePatron()
        Dim form = Session.OpenFromMenu(menu, "mnuNormalCheckout")
        Dim asked = Session.Answering("Yes", Sub()
                                                 Enter(form, "txtPatroncode", "P1001")
                                                 Enter(form, "txtBarcode", "CIR0001")
                                             End Sub)
        Assert.Equal("1", Scalar("select count(*) from lib_circulation where itemid='6001-1' and userid=1001 and returndate is null"))
        Assert.Equal("2", Scalar("select itemstatusid from lib_item where itemid='6001-1'"))
        Assert.Contains(Ctl(Of DataGridView)(form, "dgvBorrow").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColBorrowBarcode").Value) = "CIR0001")
        form.Close()
    End Sub
End Class
