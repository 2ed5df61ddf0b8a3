Imports BelsaVik.Database

''' <summary>
''' The serial control jobs, each opened from the module's menu node as the shell's drop-down does,
''' against the stand-in database (db/seed/serial.sql).
''' </summary>
Public Class SerialJobTests
    Private ReadOnly db As New DbExecute
    Private ReadOnly menu As SerialControl.FrmMenu

    Public Sub New()
        Session.SignIn()
        menu = New SerialControl.FrmMenu
    End Sub

    Private Function Scalar(sql As String, ParamArray params() As SQLParam) As String
        Return db.GetResult(sql, params)
    End Function

    ''' <summary>Runs action while the dialog of type T it opens is handled by onDialog.</summary>
    Friend Shared Sub WithDialog(Of T As Form)(onDialog As Action(Of T), action As Action)
        Dim handled As Boolean = False
        Dim tm As New Timer With {.Interval = 150}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                If handled OrElse f Is Nothing Then Return
                                handled = True
                                tm.Stop()
                                onDialog(f)
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Stop()
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' E01: a journal waiting for its holdings record gets one (the built-in worksheet, 008 and a
    ''' monthly 853), its card predicts a year of issues of which the first is the one in hand, and
    ''' the next one is checked in from the check-in grid.
    ''' </summary>
    <Fact>
    Public Sub AHoldingIsCreatedItsIssuesPredictedAndOneCheckedIn()
        Dim search = Session.OpenFromMenu(menu, "ChnodeNormalCk")
        Dim waiting = Session.Find(Of DataGridView)(search, "dgvMainHold")
        Dim row = waiting.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColBibIDlist").Value) = "7001")
        waiting.CurrentCell = row.Cells("ColBibIDlist")
        Session.Raise(search, "dgvMainHold_CellDoubleClick", waiting, New DataGridViewCellEventArgs(waiting.CurrentCell.ColumnIndex, row.Index))
        Dim checkin = CType(BelsaVik.PublicVar.MainForm.ActiveMdiChild, SerialControl.FrmMainCheckin)
        Dim editor = Session.Find(Of TabPage)(checkin, "T1").Controls.OfType(Of SerialControl.UscMARCHoldEditor).Single
        Dim tags = Session.Find(Of DataGridView)(editor, "dgvHoldsWorkSheet").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList
        Assert.Equal({"008", "853"}, tags)
        Dim said As New List(Of String)
        WithDialog(Of SerialControl.DlgSavePattern)(Sub(d) d.Close(), Sub() said = Session.Answering("OK", Sub() Session.Raise(editor, "tbBtSave_Click", Nothing, EventArgs.Empty)))
        Dim hold As String = Scalar("select holdingid from lib_srlmarcholding where bibid='7001'")
        Assert.True(hold <> "", String.Join(" | ", said))
        Assert.Equal("2", Scalar("select count(*) from lib_srltaglist where holdingid=:h", New SQLParam(":h", hold)))

        Dim card = Session.Find(Of TabPage)(checkin, "T2").Controls.OfType(Of SerialControl.CheckInCard).Single
        Session.Find(Of DateTimePicker)(card, "dtpExpect").Value = New Date(2024, 1, 10)
        Dim start = Session.Find(Of DataGridView)(card, "dgvStart")
        For Each r As DataGridViewRow In start.Rows
            r.Cells(2).Value = If(CStr(r.Cells(0).Value) = "a", "5", If(CStr(r.Cells(0).Value) = "b", "1", If(CStr(r.Cells(0).Value) = "i", "2024", "01")))
        Next
        WithDialog(Of SerialControl.FrmPreview)(Sub(p) Session.Raise(p, "BtnSuccess_Click", Nothing, EventArgs.Empty),
                                                Sub() Session.Answering("OK", Sub() Session.Raise(card, "btnGenerate_Click", Nothing, EventArgs.Empty)))
        Dim issues = db.GetRows("select enumlev1, enumlev2, chrolev2, checkstatus, checkinid from lib_srlcheckin where holdingid=:h order by orderno", New SQLParam(":h", hold))
        Assert.Equal(12, issues.Rows.Count)
        Assert.Equal("29", issues.Rows(0)("checkstatus").ToString)
        Assert.Equal({"5", "12", "12"}, {issues.Rows(11)("enumlev1").ToString, issues.Rows(11)("enumlev2").ToString, issues.Rows(11)("chrolev2").ToString})

        Dim grid = Session.Find(Of TabPage)(checkin, "T3").Controls.OfType(Of SerialControl.MCheckin).Single
        Dim page = Session.Find(Of DataGridView)(grid, "dtgCheck")
        Dim second As String = issues.Rows(1)("checkinid").ToString
        page.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColChk").Value) = second).Cells("ColCID").Value = True
        Session.Answering("OK", Sub() Session.Raise(grid, "cmdCheckin_Click", Nothing, EventArgs.Empty))
        Assert.Equal("29", Scalar("select checkstatus from lib_srlcheckin where checkinid=:c", New SQLParam(":c", second)))
        checkin.Close()
        search.Close()
    End Sub
End Class
