Imports BelsaVik.Database
Imports BelsaVik.Library

''' <summary>
''' The circulation tasks waiting at this branch, with their counts: overdue loans, holds waiting on
''' the shelf, expired holds, items to send, items to receive and items to reshelve. A double click
''' opens the screen for the task; the shell's home page lists the same tasks (ItfDash).
''' </summary>
Public NotInheritable Class FrmDash
    Implements BelsaVik.ItfDash

    Private Const FormID As Integer = 60
    Private taskCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        tslDash.Text = getMessage("แจ้งเตือนการทำงาน ระบบงานยืมคืน ประจำวันที่ {0}", Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True))
        loadDash()
    End Sub

    Public Sub loadTask() Implements BelsaVik.ItfDash.loadTask
        loadDash()
    End Sub

    Public Function getTaskCount() As Integer Implements BelsaVik.ItfDash.getTaskCount
        Return taskCount
    End Function

    Public Function getTaskList() As List(Of BelsaVik.ItfDash.TaskTopic) Implements BelsaVik.ItfDash.getTaskList
        Return dgvDash.Rows.Cast(Of DataGridViewRow).Select(Function(r) New BelsaVik.ItfDash.TaskTopic With {.Name = r.Cells("ColName").Value.ToString, .Amount = r.Cells("ColCount").Value.ToString, .RowID = r.Index}).ToList
    End Function

    Public Sub CallForm(ByVal rowindex As Integer) Implements BelsaVik.ItfDash.CallForm
        callFunction(CInt(dgvDash.Rows(rowindex).Cells("ColID").Value))
    End Sub

    ''' <summary>Each task: its id, its name and the query counting it at this branch.</summary>
    Private Shared ReadOnly tasks As String()() = {
        New String() {"1", "รายการยืมเกินกำหนดส่ง", "select count(*) from lib_circulation c join lib_item i on c.itemid = i.itemid where c.returndate is null and c.duedate < :today and i.locationid = :locationid"},
        New String() {"2", "รายการจองรอสมาชิกมารับ", "select count(*) from lib_ciritemhold where holdstatus = '1' and expireholddate >= :today and locationid = :locationid"},
        New String() {"3", "รายการจองที่หมดอายุ", "select count(*) from lib_ciritemhold where holdstatus = '1' and expireholddate < :today and locationid = :locationid"},
        New String() {"4", "ทรัพยากรรอจัดส่ง", "select count(*) from lib_cirintransit t join lib_item i on t.itemid = i.itemid where t.status = '1' and i.itemstatusid in ('10','11','12') and t.sourceid = :locationid"},
        New String() {"5", "ทรัพยากรรอรับ", "select count(*) from lib_cirintransit t join lib_item i on t.itemid = i.itemid where t.status = '1' and i.itemstatusid in ('7','8','9') and t.destinationid = :locationid"},
        New String() {"6", "ทรัพยากรรอขึ้นชั้น", "select count(*) from lib_cirwaitonshelf where locationid = :locationid"}}

    Private Sub loadDash()
        taskCount = 0
        dgvDash.Rows.Clear()
        Dim today As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim db As New DbExecute
        For Each t In tasks
            Dim params As New List(Of SQLParam)
            If t(2).Contains(":today") Then params.Add(New SQLParam(":today", today))
            params.Add(New SQLParam(":locationid", LibConfig.LocationID))
            Dim cnt As Integer = db.ExecuteScalar(t(2), params.ToArray)
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, 1, t(0)) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            dgvDash.Rows.Add("", getMessage(t(1)), If(cnt = 0, getMessage("ไม่มีงานค้างในระบบ"), cnt.ToString("#,##0")), t(0))
            taskCount += cnt
        Next
    End Sub

    ''' <summary>Opens (or brings forward) the screen that handles the task.</summary>
    Private Sub callFunction(ByVal id As Integer)
        Dim open As Func(Of Form) = Nothing
        Dim kind As Type = Nothing
        Select Case id
            Case 1 : kind = GetType(FrmCirWarningOverdue) : open = Function() New FrmCirWarningOverdue
            Case 2, 3 : kind = GetType(FrmCirShowItemHold) : open = Function() New FrmCirShowItemHold
            Case 4 : kind = GetType(FrmCirRequestedWaitingtransit) : open = Function() New FrmCirRequestedWaitingtransit
            Case 5 : kind = GetType(FrmCirWaitingReceive) : open = Function() New FrmCirWaitingReceive
            Case 6 : kind = GetType(FrmCirJustreturn) : open = Function() New FrmCirJustreturn(FrmCirJustreturn.processType.Hold)
            Case Else : Exit Sub
        End Select
        Dim frm = BelsaVik.PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) c.GetType() Is kind)
        If frm Is Nothing Then
            frm = open()
            frm.MdiParent = BelsaVik.PublicVar.MainForm
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            frm.Select()
        End If
    End Sub

    Private Sub dgvDash_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDash.CellDoubleClick
        If e.RowIndex >= 0 Then callFunction(CInt(dgvDash.Rows(e.RowIndex).Cells("ColID").Value))
    End Sub

    Private Sub dgvDash_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvDash.RowPrePaint
        If Not Equals(dgvDash.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvDash.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        loadDash()
    End Sub
End Class
