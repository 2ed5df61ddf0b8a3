Imports BelsaVik.Database

''' <summary>
''' The budget years (lib_acqbudget) of FrmBudgetList: each year's code, amount, balance, dates and
''' status. A new year is set up and a year's settings changed in FrmBudgetMainConfig; a year's
''' units are divided in FrmBudgetManagement, viewed in DlgBudgetStruct, its transactions listed in
''' DlgItemTransaction, and the unit tree of the year before copied into a new year with
''' DlgCopyBudgetStruct2. A year waiting for allocation (0) is put in use (1); a year in use is
''' closed (2), after its unpaid borrowings are shown (DlgBorrowingDetail).
''' </summary>
Public Class UcBudgetList2
    Inherits UserControl

    Private Const FormID As Integer = 147
    Private ReadOnly objPolicy As New AcqPolicy
    Private ReadOnly tsBudget As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Friend ReadOnly dgvBudget As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False, .MultiSelect = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .Name = "dgvBudget"}
    Private budgets As DataTable

    Public Sub New()
        Dock = DockStyle.Fill
        tsBudget.Items.Add(New ToolStripButton(Msg("เพิ่มงบประมาณ"), My.Resources.Add24, Sub() AddBudget()) With {.Name = "tsbAdd"})
        tsBudget.Items.Add(New ToolStripButton(Msg("แก้ไข"), My.Resources.Edit24x24, Sub() WithBudget(AddressOf EditBudget)) With {.Name = "tsbEdit"})
        tsBudget.Items.Add(New ToolStripButton(Msg("แบ่งงบประมาณ"), My.Resources.GridTransferBudget24, Sub() WithBudget(AddressOf ManageBudget)) With {.Name = "tsbManage"})
        tsBudget.Items.Add(New ToolStripButton(Msg("โครงสร้างงบประมาณ"), My.Resources.View24, Sub() WithBudget(AddressOf ShowStructure)) With {.Name = "tsbStruct"})
        tsBudget.Items.Add(New ToolStripButton(Msg("คัดลอกโครงสร้างจากปีก่อน"), My.Resources.Copy32, Sub() WithBudget(AddressOf CopyStructure)) With {.Name = "tsbCopy"})
        tsBudget.Items.Add(New ToolStripButton(Msg("รายการเคลื่อนไหว"), My.Resources.ReferenceNo, Sub() WithBudget(AddressOf ShowTransaction)) With {.Name = "tsbTransaction"})
        tsBudget.Items.Add(New ToolStripButton(Msg("เปิดใช้งบประมาณ"), My.Resources.Complete16, Sub() WithBudget(AddressOf OpenBudget)) With {.Name = "tsbOpen"})
        tsBudget.Items.Add(New ToolStripButton(Msg("ปิดงบประมาณ"), My.Resources.Incomplete16, Sub() WithBudget(AddressOf CloseBudget)) With {.Name = "tsbClose"})
        Dim cols(,) As String = {{"year", "ปีงบประมาณ"}, {"code", "รหัส"}, {"amount", "จำนวนเงิน"}, {"balance", "คงเหลือ"}, {"startdate", "วันที่เริ่มต้น"}, {"enddate", "วันที่สิ้นสุด"}, {"status", "สถานะ"}}
        For i As Integer = 0 To cols.GetLength(0) - 1
            dgvBudget.Columns.Add("Col" & cols(i, 0), Msg(cols(i, 1)))
        Next
        Controls.Add(dgvBudget)
        Controls.Add(tsBudget)
        AddHandler dgvBudget.CellDoubleClick, Sub(s, e)
                                                  If e.RowIndex >= 0 Then WithBudget(AddressOf ManageBudget)
                                              End Sub
    End Sub

    Private Function Msg(ByVal key As String, ParamArray ByVal args() As Object) As String
        Return BelsaVik.MessageLanguage.getMessage(GetType(UcBudgetList2), key, args)
    End Function

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        LoadBudget()
    End Sub

    ''' <summary>The text of a budget status.</summary>
    Public Shared Function StatusText(ByVal status As String) As String
        Select Case status
            Case "0"
                Return "รอจัดสรร"
            Case "1"
                Return "เปิดใช้งาน"
            Case Else
                Return "ปิดงบประมาณ"
        End Select
    End Function

    Public Sub LoadBudget()
        Dim db As New DbExecute
        budgets = db.GetRows("select budgetid, year, code, amount, balance, startdate, enddate, status from lib_acqbudget order by year desc")
        dgvBudget.Rows.Clear()
        If budgets Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        For Each r As DataRow In budgets.Rows
            Dim i = dgvBudget.Rows.Add(r("year").ToString, r("code").ToString, Val(r("amount").ToString).ToString("#,##0.00"), Val(r("balance").ToString).ToString("#,##0.00"),
                                       objPolicy.ConvertShortDate(r("startdate").ToString), objPolicy.ConvertShortDate(r("enddate").ToString), Msg(StatusText(r("status").ToString)))
            dgvBudget.Rows(i).Tag = r
        Next
    End Sub

    Private Sub WithBudget(ByVal action As Action(Of DataRow))
        If dgvBudget.CurrentRow Is Nothing Then
            MessageBox.Show(Msg("กรุณาเลือกปีงบประมาณ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        action(CType(dgvBudget.CurrentRow.Tag, DataRow))
    End Sub

    Private Sub AddBudget()
        Using f As New FrmBudgetMainConfig(OpenMode.New_Record)
            If f.ShowDialog(Me) = DialogResult.OK Then LoadBudget()
        End Using
        LoadBudget()
    End Sub

    Private Sub EditBudget(ByVal r As DataRow)
        Using f As New FrmBudgetMainConfig(OpenMode.Edit_Record, r("budgetid").ToString)
            f.ShowDialog(Me)
        End Using
        LoadBudget()
    End Sub

    Private Sub ManageBudget(ByVal r As DataRow)
        Using f As New FrmBudgetManagement(r("year").ToString, r("budgetid").ToString, r("status").ToString)
            f.WindowState = FormWindowState.Maximized
            f.ShowDialog(Me)
        End Using
        LoadBudget()
    End Sub

    Private Sub ShowStructure(ByVal r As DataRow)
        Using f As New DlgBudgetStruct(r("year").ToString, CInt(Val(r("budgetid").ToString)), r("status").ToString)
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ShowTransaction(ByVal r As DataRow)
        Using f As New DlgItemTransaction(r("budgetid").ToString)
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Copies the unit tree of the year before (the budget of year - 1) into this year.</summary>
    Private Sub CopyStructure(ByVal target As DataRow)
        Dim prev = budgets.Select("year = '" & (CInt(Val(target("year").ToString)) - 1).ToString & "'")
        If prev.Length = 0 Then
            MessageBox.Show(Msg("ไม่พบงบประมาณปีก่อนหน้า"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Using f As New DlgCopyBudgetStruct2(prev(0)("year").ToString, CInt(Val(prev(0)("budgetid").ToString)), prev(0)("status").ToString,
                                            target("year").ToString, target("budgetid").ToString, target("status").ToString)
            f.ShowDialog(Me)
        End Using
        LoadBudget()
    End Sub

    Private Sub OpenBudget(ByVal r As DataRow)
        If r("status").ToString <> "0" Then
            MessageBox.Show(Msg("เปิดใช้ได้เฉพาะงบประมาณที่รอจัดสรร"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        SetStatus(r, "1")
    End Sub

    Private Sub CloseBudget(ByVal r As DataRow)
        If r("status").ToString <> "1" Then
            MessageBox.Show(Msg("ปิดได้เฉพาะงบประมาณที่เปิดใช้งาน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim unpaid = objPolicy.BorrowingDetail(r("budgetid").ToString, "")
        If unpaid IsNot Nothing AndAlso unpaid.Rows.Count > 0 Then
            Using d As New DlgBorrowingDetail(r("budgetid").ToString)
                If d.ShowDialog(Me) <> DialogResult.OK Then Return
            End Using
        End If
        SetStatus(r, "2")
    End Sub

    Private Sub SetStatus(ByVal r As DataRow, ByVal status As String)
        If MessageBox.Show(Msg("ท่านต้องการเปลี่ยนสถานะงบประมาณปี {0} เป็น {1} ใช่หรือไม่", r("year").ToString, Msg(StatusText(status))), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim db As New DbExecute
        db.Execute("update lib_acqbudget set status = :status where budgetid = :budgetid", New SQLParam(":status", status), New SQLParam(":budgetid", r("budgetid").ToString))
        If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        LoadBudget()
    End Sub
End Class
