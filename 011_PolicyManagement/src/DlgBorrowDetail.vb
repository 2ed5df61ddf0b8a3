Imports BelsaVik.Database

''' <summary>
''' The borrowings a budget unit took or gave (lib_acqborrowing, as borrower or lender): who lent
''' to whom, how much, how much was paid back and whether it is settled. Closing returns OK.
''' </summary>
Public Class DlgBorrowDetail
    Inherits BelsaVik._inheritForm

    Private ReadOnly objPolicy As New AcqPolicy
    Friend ReadOnly dgvBorrow As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .Name = "dgvBorrow"}
    Private ReadOnly btnClose As New Button With {.Name = "btnClose", .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New(ByVal upid As String)
        Text = getMessage("รายละเอียดการยืมงบประมาณ {0}", objPolicy.GetBudgetName(upid))
        Size = New Size(720, 360)
        StartPosition = FormStartPosition.CenterParent
        btnClose.Text = getMessage("ปิด")
        For Each h In {"ลำดับ", "เลขที่การยืม", "ผู้ยืม", "ผู้ให้ยืม", "จำนวนเงินที่ยืม", "จำนวนเงินที่คืน", "สถานะ"}
            dgvBorrow.Columns.Add("Col" & dgvBorrow.Columns.Count, getMessage(h))
        Next
        pnlBackground.Controls.Add(dgvBorrow)
        pnlBackground.Controls.Add(btnClose)
        AddHandler btnClose.Click, Sub()
                                       DialogResult = DialogResult.OK
                                   End Sub
        Dim dt = New DbExecute().GetRows("select * from lib_acqborrowing where borrower = :upid or lender = :upid2 order by borid", New SQLParam(":upid", upid), New SQLParam(":upid2", upid))
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            dgvBorrow.Rows.Add(dgvBorrow.Rows.Count + 1, r("borcode").ToString, objPolicy.GetBudgetName(r("borrower").ToString), objPolicy.GetBudgetName(r("lender").ToString),
                               Val(r("boramount").ToString).ToString("#,##0.00"), Val(r("payamount").ToString).ToString("#,##0.00"),
                               getMessage(If(r("payflag").ToString = "1", "คืนแล้ว", "ยังไม่คืน")))
        Next
    End Sub
End Class
