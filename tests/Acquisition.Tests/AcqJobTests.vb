Imports BelsaVik.Database

''' <summary>
''' The acquisition jobs, each opened from its menu node as the shell's drop-down does, on the
''' suggestions, vendors and budgets of db/seed/acquisition.sql.
''' </summary>
Public Class AcqJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As Global.Acquisition.FrmMenu

    Public Sub New()
        Session.SignIn()
        BelsaVik.PublicVar.MainForm.WindowState = FormWindowState.Normal
        BelsaVik.PublicVar.MainForm.Bounds = New Drawing.Rectangle(0, 0, 1360, 760)
        menu = New Global.Acquisition.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>The screen's own field of that name (a designer control or a page).</summary>
    Private Shared Function Field(Of T)(owner As Object, name As String) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim type = owner.GetType
        Do While type IsNot Nothing
            Dim p = type.GetProperty(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
            Dim f = type.GetField(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(owner.GetType.Name, name)
    End Function

    ''' <summary>Opens the node's screen; fails on any message it shows while opening.</summary>
    Private Function Open(node As String) As Form
        Dim form As Form = Nothing
        Dim asked = Session.Answering("OK", Sub() form = Session.OpenFromMenu(menu, node))
        Assert.True(asked.Count = 0, node & ": " & String.Join(" | ", asked))
        Return form
    End Function

    ''' <summary>Ticks the grid rows whose column holds one of the values.</summary>
    Private Shared Sub Tick(grid As DataGridView, column As String, ParamArray values() As String)
        For Each r As DataGridViewRow In grid.Rows
            If values.Contains(CStr(r.Cells(column).Value)) Then r.Cells(0).Value = True
        Next
    End Sub

    ''' <summary>Sends suggestion sgid to acquisition as A10 does; returns its title's acqbibid.</summary>
    Private Function SendSuggestion(sgid As String) As String
        Dim form = Open("suggestion")
        Tick(Field(Of DataGridView)(form, "dgvSuggestion"), "ColSGID", sgid)
        Session.Answering("Yes", Sub() Session.Raise(form, "BtnACQ_Click", Nothing, EventArgs.Empty))
        form.Close()
        Return Scalar("select max(acqbibid) from lib_acqitem where origin = 'SG' and originid = :sgid", New SQLParam(":sgid", sgid))
    End Function

    ''' <summary>Selects a title for ordering (A11, Create purchase order); returns the messages.</summary>
    Private Function SelectForOrder(acqbibid As String) As List(Of String)
        Dim form = Open("selectacq")
        Tick(Field(Of DataGridView)(form, "dgvSuggestion"), "ColACQBIBID", acqbibid)
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "btnCreatePO_Click", Nothing, EventArgs.Empty))
        form.Close()
        Return asked
    End Function

    <Fact>
    Public Sub A10_SuggestionSentToAcquisitionBecomesATitleWaitingForSelection()
        Dim form = Open("suggestion")
        Dim grid = Field(Of DataGridView)(form, "dgvSuggestion")
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColSGID").Value) = "1")
        Tick(grid, "ColSGID", "1")
        Dim asked = Session.Answering("Yes", Sub() Session.Raise(form, "BtnACQ_Click", Nothing, EventArgs.Empty))
        Assert.True(Scalar("select sgstatus from lib_acqsuggestion where sgid = 1") = "2", String.Join(" | ", asked))
        Assert.Equal("2", Scalar("select count(*) from lib_acqitem i join lib_acqbib b on i.acqbibid = b.acqbibid where b.title = 'การจัดการห้องสมุดยุคดิจิทัล' and i.processid = 2"))
        form.Close()
    End Sub

    <Fact>
    Public Sub A11_TitleSelectedForOrderingWaitsForItsApprovalDocumentInAnOpenBudget()
        Dim acqbibid = SendSuggestion("2")
        Dim asked = SelectForOrder(acqbibid)
        Assert.True(Scalar("select count(*) from lib_acqitem where acqbibid = :b and processid = 301 and acqtypeid = 4", New SQLParam(":b", acqbibid)) = "1", String.Join(" | ", asked))
    End Sub
End Class
