Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' The system parameters (lib_parameter): every key with its value, found by a part of the key or
''' value, edited in the grid and saved together. A key that holds TRUE or FALSE is read with
''' Parameters.getParamBool, so it keeps one of those two values.
''' </summary>
Public Class FrmPOAdmin
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 10
    Private ReadOnly tsParam As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly tslFind As New ToolStripLabel
    Private ReadOnly tstFind As New ToolStripTextBox With {.Name = "tstFind", .Width = 200}
    Private ReadOnly tsbSave As New ToolStripButton With {.Name = "tsbSave", .Image = My.Resources.Save24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbRefresh As New ToolStripButton With {.Name = "tsbRefresh", .Image = My.Resources.ReFresh24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tslCount As New ToolStripLabel With {.Alignment = ToolStripItemAlignment.Right}
    Friend ReadOnly dgvParam As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White, .Name = "dgvParam"}
    Private ReadOnly colKey As New DataGridViewTextBoxColumn With {.Name = "colKey", .DataPropertyName = "key", .ReadOnly = True, .FillWeight = 35}
    Private ReadOnly colValue As New DataGridViewTextBoxColumn With {.Name = "colValue", .DataPropertyName = "value", .FillWeight = 65}
    Private parameters As DataTable

    Public Sub New()
        Text = getMessage("พารามิเตอร์ของระบบ")
        tslFind.Text = getMessage("ค้นหา")
        tsbSave.Text = getMessage("บันทึก")
        tsbRefresh.Text = getMessage("แสดงข้อมูลใหม่")
        colKey.HeaderText = getMessage("พารามิเตอร์")
        colValue.HeaderText = getMessage("ค่า")
        tsParam.Items.AddRange({tslFind, tstFind, tsbSave, tsbRefresh, tslCount})
        dgvParam.AutoGenerateColumns = False
        dgvParam.Columns.AddRange({colKey, colValue})
        pnlBackground.Controls.Add(dgvParam)
        pnlBackground.Controls.Add(tsParam)
        AddHandler tsbRefresh.Click, Sub() LoadParameter()
        AddHandler tsbSave.Click, Sub() SaveParameter()
        AddHandler tstFind.TextChanged, Sub() FilterParameter()
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        LoadParameter()
    End Sub

    Private Sub LoadParameter()
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows("select key, value from lib_parameter order by lower(key)")
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        parameters = dt
        parameters.AcceptChanges()
        dgvParam.DataSource = parameters
        FilterParameter()
    End Sub

    Private Sub FilterParameter()
        If parameters Is Nothing Then Return
        Dim f As String = tstFind.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        parameters.DefaultView.RowFilter = If(f = "", "", "key like '%" & f & "%' or value like '%" & f & "%'")
        tslCount.Text = getMessage("พารามิเตอร์ทั้งหมด {0} รายการ", parameters.DefaultView.Count.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' A value that was TRUE or FALSE and is now anything else. Parameters.getParamBool warns on
    ''' such a value and reads it as FALSE.
    ''' </summary>
    Public Shared Function IsBoolBroken(ByVal oldValue As String, ByVal newValue As String) As Boolean
        Dim wasBool = {"TRUE", "FALSE"}.Contains(oldValue.Trim.ToUpper)
        Return wasBool AndAlso Not {"TRUE", "FALSE"}.Contains(newValue.Trim.ToUpper)
    End Function

    Private Sub SaveParameter()
        If parameters Is Nothing Then Return
        dgvParam.EndEdit()
        Dim changed = parameters.GetChanges(DataRowState.Modified)
        If changed Is Nothing Then
            MessageBox.Show(getMessage("ไม่มีการเปลี่ยนแปลงข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        For Each r As DataRow In changed.Rows
            If IsBoolBroken(r("value", DataRowVersion.Original).ToString, r("value").ToString) Then
                MessageBox.Show(getMessage("พารามิเตอร์ {0} ต้องมีค่าเป็น TRUE หรือ FALSE", r("key").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        Next
        Dim db As New DbExecute
        For Each r As DataRow In changed.Rows
            Dim value As String = r("value").ToString.Trim
            If {"TRUE", "FALSE"}.Contains(value.ToUpper) Then value = value.ToUpper
            db.Execute("update lib_parameter set value = :value where key = :key", New SQLParam(":value", value, OracleDbType.Varchar2, 2000), New SQLParam(":key", r("key").ToString))
            If db.GetError <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Next
        MessageBox.Show(getMessage("บันทึกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadParameter()
    End Sub
End Class
