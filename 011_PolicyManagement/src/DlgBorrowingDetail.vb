''' <summary>
''' The borrowings of a budget not yet paid back (AcqPolicy.BorrowingDetail): who owes how much to
''' whom. OK goes on with what the caller was doing in spite of them; Cancel stops it.
''' </summary>
Public Class DlgBorrowingDetail
    Inherits BelsaVik._inheritForm

    Private ReadOnly objPolicy As New AcqPolicy
    Friend ReadOnly dgvBorrow As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .Name = "dgvBorrow"}
    Private ReadOnly pnlButton As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
    Friend ReadOnly btnOK As New Button With {.Name = "btnOK", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New(ByVal budgetid As String)
        Text = getMessage("รายการยืมงบประมาณที่ยังไม่คืน")
        Size = New Size(640, 360)
        StartPosition = FormStartPosition.CenterParent
        btnOK.Text = getMessage("ดำเนินการต่อ")
        btnCancel.Text = getMessage("ยกเลิก")
        For Each h In {"ลำดับ", "ผู้ยืม", "ผู้ให้ยืม", "ปีงบประมาณ", "จำนวนเงินที่ยืม"}
            dgvBorrow.Columns.Add("Col" & dgvBorrow.Columns.Count, getMessage(h))
        Next
        pnlButton.Controls.AddRange({btnCancel, btnOK})
        pnlBackground.Controls.Add(dgvBorrow)
        pnlBackground.Controls.Add(New Label With {.Text = getMessage("งบประมาณนี้ยังมีรายการยืมที่ยังไม่คืน"), .Dock = DockStyle.Top, .Height = 24})
        pnlBackground.Controls.Add(pnlButton)
        AddHandler btnOK.Click, Sub()
                                    DialogResult = DialogResult.OK
                                End Sub
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        Dim dt = objPolicy.BorrowingDetail(budgetid, "")
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            dgvBorrow.Rows.Add(dgvBorrow.Rows.Count + 1, objPolicy.GetBudgetName(r("borrower").ToString), objPolicy.GetBudgetName(r("lender").ToString),
                               r("year").ToString, Val(r("bramount").ToString).ToString("#,##0.00"))
        Next
    End Sub
End Class
