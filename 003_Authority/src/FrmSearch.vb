Imports BelsaVik.Database

''' <summary>
''' Search of the authority records (menu node mnuSearchAuth): the headings of LIB_AUTHMAIN that
''' hold the words typed (case and spaces ignored), or the record of that number, of one type or
''' of all. A double click opens the record in the worksheet for editing.
''' </summary>
Public Class FrmSearch
    Inherits BelsaVik._inheritForm

    Private ReadOnly pnlSearch As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Name = "pnlSearch", .Padding = New Padding(2)}
    Private ReadOnly lblType As New Label With {.AutoSize = True, .Margin = New Padding(3, 7, 3, 0)}
    Friend ReadOnly cboType As New ComboBox With {.Name = "cboType", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 180}
    Private ReadOnly lblKeyword As New Label With {.AutoSize = True, .Margin = New Padding(3, 7, 3, 0)}
    Friend ReadOnly txtKeyword As New TextBox With {.Name = "txtKeyword", .Width = 300}
    Friend ReadOnly btnSearch As New Button With {.Name = "btnSearch", .AutoSize = True, .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText}
    Private ReadOnly lblResult As New Label With {.AutoSize = True, .Margin = New Padding(12, 7, 3, 0)}
    Friend ReadOnly dgvResult As New DataGridView With {.Dock = DockStyle.Fill, .Name = "dgvResult", .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .ReadOnly = True, .MultiSelect = False, .RowHeadersVisible = False, .BackgroundColor = Color.White,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private dtType As DataTable

    Public Sub New()
        btnSearch.Image = My.Resources.Search24
        pnlSearch.Controls.AddRange(New Control() {lblType, cboType, lblKeyword, txtKeyword, btnSearch, lblResult})
        For Each c As String In New String() {"AUTHID", "TYPENAME", "AUTHTAG", "AUTHVIEWOPAC", "STATUS"}
            dgvResult.Columns.Add(c, c)
        Next
        dgvResult.Columns("AUTHVIEWOPAC").FillWeight = 400
        pnlBackground.Controls.Add(dgvResult)
        pnlBackground.Controls.Add(pnlSearch)
        AddHandler btnSearch.Click, Sub() Search()
        AddHandler txtKeyword.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Search()
        AddHandler dgvResult.CellDoubleClick, AddressOf dgvResult_CellDoubleClick
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Text = getMessage("สืบค้นระเบียนรายการหลักฐาน")
        lblType.Text = getMessage("ประเภท")
        lblKeyword.Text = getMessage("คำค้น")
        btnSearch.Text = getMessage("สืบค้น")
        dgvResult.Columns("AUTHID").HeaderText = getMessage("หมายเลขระเบียน")
        dgvResult.Columns("TYPENAME").HeaderText = getMessage("ประเภท")
        dgvResult.Columns("AUTHTAG").HeaderText = getMessage("เขตข้อมูล")
        dgvResult.Columns("AUTHVIEWOPAC").HeaderText = getMessage("รายการ")
        dgvResult.Columns("STATUS").HeaderText = getMessage("สถานะ")
        Dim keep As Integer = Math.Max(cboType.SelectedIndex, 0)
        dtType = New DbExecute().GetRows("select TYPEID, TYPENAMETHAI, TYPENAMEENG from LIB_AUTHTYPE order by TYPEID")
        cboType.Items.Clear()
        cboType.Items.Add(getMessage("ทุกประเภท"))
        If dtType IsNot Nothing Then
            For Each dr As DataRow In dtType.Rows
                cboType.Items.Add(dr(If(getMessage("th") = "en", "TYPENAMEENG", "TYPENAMETHAI")).ToString)
            Next
        End If
        cboType.SelectedIndex = Math.Min(keep, cboType.Items.Count - 1)
    End Sub

    Private Sub Search()
        Dim keyword As String = txtKeyword.Text.Trim
        If keyword = "" Then
            MessageBox.Show(getMessage("กรุณาระบุคำค้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtKeyword.Focus()
            Exit Sub
        End If
        Dim sql As String = "select a.AUTHID, a.AUTHTAG, a.AUTHVIEWOPAC, a.AUTHSTATUS, b.TYPENAMETHAI, b.TYPENAMEENG from LIB_AUTHMAIN a, LIB_AUTHTYPE b" &
                            " where a.TYPEID = b.TYPEID and (lower(replace(a.AUTHVIEWOPAC, ' ', '')) like :Keyword or a.AUTHID = :AuthID)"
        Dim params As New List(Of SQLParam) From {New SQLParam(":Keyword", "%" & keyword.ToLower.Replace(" ", "") & "%"), New SQLParam(":AuthID", keyword)}
        If cboType.SelectedIndex > 0 Then
            sql &= " and a.TYPEID = :TypeID"
            params.Add(New SQLParam(":TypeID", dtType.Rows(cboType.SelectedIndex - 1)("TYPEID").ToString))
        End If
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql & " order by a.AUTHVIEWOPAC", params.ToArray)
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "07", 30, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dgvResult.Rows.Clear()
        Dim status() As String = {"ระเบียนที่ถูกลบ", "ระเบียนที่ไม่สมบูรณ์", "ระเบียนที่สมบูรณ์", "ระเบียนที่ถูกผนวก"}
        For Each dr As DataRow In dt.Rows
            Dim st As Integer = Val(dr("AUTHSTATUS").ToString)
            dgvResult.Rows.Add(dr("AUTHID").ToString, dr(If(getMessage("th") = "en", "TYPENAMEENG", "TYPENAMETHAI")).ToString, dr("AUTHTAG").ToString,
                               dr("AUTHVIEWOPAC").ToString, If(st >= 0 AndAlso st <= 3, getMessage(status(st)), ""))
        Next
        lblResult.Text = getMessage("ผลการสืบค้น") & ": " & dt.Rows.Count.ToString("#,##0") & " " & getMessage("ระเบียน")
    End Sub

    Private Sub dgvResult_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim authID As String = dgvResult.Rows(e.RowIndex).Cells("AUTHID").Value.ToString
        Dim frm As New FrmWorksheet("edit", authID, False)
        frm.MdiParent = BelsaVik.PublicVar.MainForm
        frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub
End Class
