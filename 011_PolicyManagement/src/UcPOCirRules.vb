Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' One page of the loan/return policy (FrmPOCirMain): the rules of one kind, one row per branch,
''' patron type and item class (or block code, or item-class group), found by branch or patron
''' type; Add and Edit open the kind's own dialog (FrmPOCirAdd*), which merges the ticked
''' combinations; Delete removes the ticked rules; Print shows the list (FrmPOCirDoc). The five
''' pages (UcPOCirPolicy, UcPOFinerate, UcMaxOccupied, UcMaxOccupiedGroup, UcPOCirBlock) say which
''' rows they list, how a row opens and how it is removed.
''' </summary>
Public MustInherit Class UcPOCirRules
    Inherits UserControl

    Private Const FormID As Integer = 103
    Private ReadOnly tsRule As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly tsbAdd As New ToolStripButton With {.Name = "tsbAdd", .Image = My.Resources.Add24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbEdit As New ToolStripButton With {.Name = "tsbEdit", .Image = My.Resources.Edit24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbDelete As New ToolStripButton With {.Name = "tsbDelete", .Image = My.Resources.Delete24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbPrint As New ToolStripButton With {.Name = "tsbPrint", .Image = My.Resources.Print24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tslFilter As New ToolStripLabel
    Private ReadOnly tscBy As New ToolStripComboBox With {.Name = "tscBy", .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly tscFilter As New ToolStripComboBox With {.Name = "tscFilter", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
    Private ReadOnly tslCount As New ToolStripLabel With {.Alignment = ToolStripItemAlignment.Right}
    Friend ReadOnly dgvRule As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .BackgroundColor = Color.White, .Name = "dgvRule"}
    Private ReadOnly colCheck As New DataGridViewCheckBoxColumn With {.Name = "ColCheck", .HeaderText = "", .FillWeight = 6}
    Private filterIds As New List(Of String)
    Protected rules As DataTable

    ''' <summary>The rows of this kind with locationid, locationnamethai, pttypeid, pttypenamethai and its own columns.</summary>
    Protected MustOverride Function RuleQuery() As String
    ''' <summary>The columns shown after branch and patron type: field and header text.</summary>
    Protected MustOverride Function RuleColumns() As String(,)
    ''' <summary>The kind's dialog, to add (row Nothing) or edit one rule.</summary>
    Protected MustOverride Function RuleDialog(ByVal mode As OpenMode, ByVal row As DataRow) As Form
    ''' <summary>Removes one rule, on the caller's command in its transaction.</summary>
    Protected MustOverride Sub DeleteRule(ByVal cmd As OracleCommand, ByVal row As DataRow)
    ''' <summary>The FrmPOCirDoc report of this kind, or "" for none.</summary>
    Protected Overridable ReadOnly Property ReportType As String = ""

    Protected Sub New()
        Dock = DockStyle.Fill
        tsbAdd.Text = Msg("เพิ่ม")
        tsbEdit.Text = Msg("แก้ไข")
        tsbDelete.Text = Msg("ลบ")
        tsbPrint.Text = Msg("พิมพ์")
        tslFilter.Text = Msg("กรองตาม")
        tscBy.Items.AddRange({Msg("สาขา"), Msg("ประเภทสมาชิก")})
        tsRule.Items.AddRange({tsbAdd, tsbEdit, tsbDelete, tsbPrint, New ToolStripSeparator, tslFilter, tscBy, tscFilter, tslCount})
        Controls.Add(dgvRule)
        Controls.Add(tsRule)
        AddHandler tsbAdd.Click, Sub() OpenRule(OpenMode.New_Record, Nothing)
        AddHandler tsbEdit.Click, AddressOf EditTicked
        AddHandler tsbDelete.Click, AddressOf DeleteTicked
        AddHandler tsbPrint.Click, AddressOf PrintRules
        AddHandler tscBy.SelectedIndexChanged, Sub() LoadFilter()
        AddHandler tscFilter.SelectedIndexChanged, Sub() LoadRules()
        AddHandler dgvRule.CellDoubleClick, Sub(s, e)
                                                If e.RowIndex >= 0 AndAlso e.ColumnIndex <> colCheck.Index Then OpenRule(OpenMode.Edit_Record, RowOf(dgvRule.Rows(e.RowIndex)))
                                            End Sub
    End Sub

    Protected Function Msg(ByVal key As String, ParamArray ByVal args() As Object) As String
        Return BelsaVik.MessageLanguage.getMessage(Me.GetType, key, args)
    End Function

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        dgvRule.Columns.Add(colCheck)
        dgvRule.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "collocationname", .DataPropertyName = "locationnamethai", .HeaderText = Msg("สาขา"), .ReadOnly = True})
        dgvRule.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "colpttypename", .DataPropertyName = "pttypenamethai", .HeaderText = Msg("ประเภทสมาชิก"), .ReadOnly = True})
        Dim cols = RuleColumns()
        For i As Integer = 0 To cols.GetLength(0) - 1
            dgvRule.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "col" & cols(i, 0), .DataPropertyName = cols(i, 0), .HeaderText = Msg(cols(i, 1)), .ReadOnly = True})
        Next
        tscBy.SelectedIndex = 0
    End Sub

    ''' <summary>The branches or patron types to filter by, the first entry being all of them.</summary>
    Private Sub LoadFilter()
        Dim sql As String = If(tscBy.SelectedIndex = 0,
            "select locationid as id, locationnamethai as name from lib_location where locationstatus = 1 and locationid <> 99 order by locationnamethai",
            "select pttypeid as id, pttypenamethai as name from lib_pttype where pttypeid <> 0 order by pttypenamethai")
        Dim dt = New DbExecute().GetRows(sql)
        filterIds = New List(Of String) From {""}
        tscFilter.Items.Clear()
        tscFilter.Items.Add(Msg("ทั้งหมด"))
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                filterIds.Add(r("id").ToString)
                tscFilter.Items.Add(r("name").ToString)
            Next
        End If
        tscFilter.SelectedIndex = 0
    End Sub

    ''' <summary>Reads the rules again, of the branch or patron type chosen.</summary>
    Public Sub LoadRules()
        Dim db As New DbExecute
        Dim sql As String = "select * from (" & RuleQuery() & ") r"
        Dim params As New List(Of SQLParam)
        Dim id As String = If(tscFilter.SelectedIndex > 0, filterIds(tscFilter.SelectedIndex), "")
        If id <> "" Then
            sql &= If(tscBy.SelectedIndex = 0, " where locationid = :id", " where pttypeid = :id")
            params.Add(New SQLParam(":id", id))
        End If
        sql &= " order by locationnamethai, pttypenamethai"
        rules = db.GetRows(sql, params.ToArray)
        If rules Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            rules = New DataTable
        End If
        dgvRule.Rows.Clear()
        For Each r As DataRow In rules.Rows
            Dim i = dgvRule.Rows.Add()
            For Each c As DataGridViewColumn In dgvRule.Columns
                If c.DataPropertyName <> "" AndAlso rules.Columns.Contains(c.DataPropertyName) Then dgvRule.Rows(i).Cells(c.Index).Value = ShowValue(c.DataPropertyName, r)
            Next
            dgvRule.Rows(i).Tag = r
        Next
        tsbEdit.Enabled = rules.Rows.Count > 0
        tsbDelete.Enabled = rules.Rows.Count > 0
        tslCount.Text = Msg("ทั้งหมด {0} รายการ", rules.Rows.Count.ToString("#,##0"))
    End Sub

    ''' <summary>The text a rule's column shows.</summary>
    Protected Overridable Function ShowValue(ByVal column As String, ByVal r As DataRow) As String
        Return r(column).ToString
    End Function

    Private Function RowOf(ByVal row As DataGridViewRow) As DataRow
        Return CType(row.Tag, DataRow)
    End Function

    Private Function Ticked() As List(Of DataRow)
        dgvRule.EndEdit()
        Return (From r As DataGridViewRow In dgvRule.Rows Where CBool(r.Cells(colCheck.Index).Value) Select RowOf(r)).ToList
    End Function

    Private Sub OpenRule(ByVal mode As OpenMode, ByVal row As DataRow)
        Using f As Form = RuleDialog(mode, row)
            If f.ShowDialog(Me) = DialogResult.OK Then LoadRules()
        End Using
    End Sub

    Private Sub EditTicked(sender As Object, e As EventArgs)
        Dim rows = Ticked()
        If rows.Count <> 1 Then
            MessageBox.Show(Msg(If(rows.Count = 0, "กรุณาเลือกรายการที่ต้องการแก้ไข", "กรุณาเลือกรายการที่ต้องการแก้ไขครั้งละ 1 รายการ")), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        OpenRule(OpenMode.Edit_Record, rows(0))
    End Sub

    Private Sub DeleteTicked(sender As Object, e As EventArgs)
        Dim rows = Ticked()
        If rows.Count = 0 Then
            MessageBox.Show(Msg("กรุณาเลือกรายการที่ต้องการลบ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If MessageBox.Show(Msg("ยืนยันการลบข้อมูล จำนวน {0} รายการ หรือไม่", rows.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Dim db As New DbExecute
        If Not db.OpenConn Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tran As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tran
        cmd.BindByName = True
        Try
            For Each r In rows
                cmd.Parameters.Clear()
                DeleteRule(cmd, r)
            Next
            tran.Commit()
            MessageBox.Show(Msg("ลบข้อมูลเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            tran.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            db.CloseConn()
        End Try
        LoadRules()
    End Sub

    Private Sub PrintRules(sender As Object, e As EventArgs)
        If ReportType = "" OrElse rules Is Nothing OrElse rules.Rows.Count = 0 Then Return
        Dim frm As New FrmPOCirDoc(ReportType, rules)
        frm.Show()
    End Sub

    ''' <summary>Runs one statement with the key of a rule bound by name.</summary>
    Protected Shared Sub RunKeyed(ByVal cmd As OracleCommand, ByVal sql As String, ByVal row As DataRow, ParamArray ByVal keys() As String)
        cmd.CommandText = sql
        For Each k In keys
            cmd.Parameters.Add(":" & k, row(k).ToString)
        Next
        cmd.ExecuteNonQuery()
    End Sub
End Class
