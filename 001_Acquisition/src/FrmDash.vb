Imports BelsaVik.Database

''' <summary>
''' The acquisition tasks waiting, with their counts: new suggestions, titles to select, titles
''' waiting for a budget check or an approval document, quotations, cash purchases, ordered
''' titles to receive and book-fair titles to buy. A double click opens the menu screen that handles
''' the task; the shell's home page lists the same tasks (ItfDash).
''' </summary>
Public NotInheritable Class FrmDash
    Implements BelsaVik.ItfDash

    ' GlobalVar._FrmDash's number, kept as a constant: the shell's home page builds this dashboard
    ' at start-up, and a first read of GlobalVar would set up its service client and query the
    ' isParallelSite parameter there.
    Private Const FormID As Integer = 1
    Private taskCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        tslDash.Text = getMessage("แจ้งเตือนการทำงาน ระบบงานจัดหา ประจำวันที่ {0}", BelsaVik.Dates.DateTime.GetServerDateTime("dd/MM/yyyy", True))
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
        callFunction(dgvDash.Rows(rowindex).Cells("ColID").Value.ToString)
    End Sub

    ''' <summary>
    ''' Each task: the menu node whose screen handles it, its name and the query counting it. The
    ''' item counts are of titles (acqbibid), as the screens list them.
    ''' </summary>
    Private Shared ReadOnly tasks As String()() = {
        New String() {"suggestion", "รายการเสนอแนะรอพิจารณา", "select count(*) from lib_acqsuggestion where sgstatus = 1"},
        New String() {"selectacq", "รายการรอคัดเลือก", "select count(distinct acqbibid) from lib_acqitem where processid = 2"},
        New String() {"waitorder", "รายการรอตรวจสอบงบประมาณ", "select count(distinct acqbibid) from lib_acqitem where processid = 300"},
        New String() {"waitorder", "รายการรอจัดทำหนังสือขออนุมัติ", "select count(distinct acqbibid) from lib_acqitem where processid = 301"},
        New String() {"quotation", "รายการรอขอใบเสนอราคา", "select count(distinct acqbibid) from lib_acqitem where processid = 4"},
        New String() {"cash", "รายการรอจัดซื้อด้วยเงินสด", "select count(distinct acqbibid) from lib_acqitem where processid = 7"},
        New String() {"receipt", "รายการรอตรวจรับ", "select count(distinct acqbibid) from lib_acqitem where processid = 601"},
        New String() {"bookfair", "รายการทรัพยากรรอจัดซื้อแบบ Book Fair", "select count(distinct acqbibid) from lib_acqitem where processid = 2 and isbookfair = 1"}}

    Private Sub loadDash()
        taskCount = 0
        dgvDash.Rows.Clear()
        Dim db As New DbExecute
        For i As Integer = 0 To tasks.Length - 1
            Dim t() As String = tasks(i)
            ' The book fair is the menu's: only with UseBookFair on and the officer's ACQBOOKFAIR.
            If t(0) = "bookfair" AndAlso Not (BelsaVik.Parameters.getParamBool("UseBookFair") AndAlso BelsaVik.Member.UserPrivilege.Permission("ACQBOOKFAIR")) Then Continue For
            Dim cnt As Integer = CInt(Val(db.ExecuteScalar(t(2))))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", FormID, 1, i + 1) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            dgvDash.Rows.Add("", getMessage(t(1)), If(cnt = 0, getMessage("ไม่มีงานค้างในระบบ"), cnt.ToString("#,##0")), t(0))
            taskCount += cnt
        Next
    End Sub

    ''' <summary>Opens (or brings forward) the menu screen of the task.</summary>
    Private Sub callFunction(ByVal node As String)
        Using menu As New FrmMenu
            menu.MenuClick(New TreeNode With {.Name = node})
        End Using
    End Sub

    Private Sub dgvDash_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDash.CellDoubleClick
        If e.RowIndex >= 0 Then callFunction(dgvDash.Rows(e.RowIndex).Cells("ColID").Value.ToString)
    End Sub

    Private Sub dgvDash_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvDash.RowPrePaint
        ' Set only when it differs: a new value repaints the row, which would raise this again.
        Dim cell = dgvDash.Rows(e.RowIndex).Cells("ColNo")
        If CStr(cell.Value) <> CStr(e.RowIndex + 1) Then cell.Value = e.RowIndex + 1
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click
        loadDash()
    End Sub
End Class
