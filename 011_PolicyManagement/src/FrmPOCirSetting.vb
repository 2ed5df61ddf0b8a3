Imports BelsaVik.Database

''' <summary>
''' The circulation settings of each branch: days until an overdue item counts as lost, how a
''' receipt is printed, the branches whose items it takes back (lib_returnpolicy) and whether it
''' uses self-check (lib_locationparameter useselfcheck). A branch's settings are changed in
''' FrmAddLocationSetting (double click or the edit button).
''' </summary>
Public Class FrmPOCirSetting
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 170
    Private ReadOnly tsSetting As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly tsbEdit As New ToolStripButton With {.Name = "tsbEdit", .Image = My.Resources.Edit24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Private ReadOnly tsbRefresh As New ToolStripButton With {.Name = "tsbRefresh", .Image = My.Resources.ReFresh24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Friend ReadOnly dgvSetting As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .ReadOnly = True,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .BackgroundColor = Color.White, .Name = "dgvSetting", .MultiSelect = False}

    Public Sub New()
        Text = getMessage("ตั้งค่าการยืม-คืน")
        tsbEdit.Text = getMessage("แก้ไข")
        tsbRefresh.Text = getMessage("แสดงข้อมูลใหม่")
        tsSetting.Items.AddRange({tsbEdit, tsbRefresh})
        Dim cols(,) As String = {{"colLocationName", "สาขา"}, {"colLostDay", "จำนวนวันที่ถือว่าหาย"}, {"colPrintType", "การพิมพ์ใบเสร็จ"}, {"colReturnFrom", "รับคืนจากสาขา"}, {"colSelfcheck", "ใช้เครื่องยืมคืนด้วยตนเอง"}}
        For i As Integer = 0 To cols.GetLength(0) - 1
            dgvSetting.Columns.Add(cols(i, 0), getMessage(cols(i, 1)))
        Next
        pnlBackground.Controls.Add(dgvSetting)
        pnlBackground.Controls.Add(tsSetting)
        AddHandler tsbRefresh.Click, Sub() LoadSetting()
        AddHandler tsbEdit.Click, Sub()
                                      If dgvSetting.CurrentRow IsNot Nothing Then EditBranch(CStr(dgvSetting.CurrentRow.Tag))
                                  End Sub
        AddHandler dgvSetting.CellDoubleClick, Sub(s, e)
                                                   If e.RowIndex >= 0 Then EditBranch(CStr(dgvSetting.Rows(e.RowIndex).Tag))
                                               End Sub
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        LoadSetting()
    End Sub

    Private Sub LoadSetting()
        Dim db As New DbExecute
        Dim branches = db.GetRows("select locationid, locationnamethai, lostday, printrecievetype from lib_location where locationstatus = '1' and locationid <> '99' order by locationid")
        Dim returns = db.GetRows("select r.locationid, l.locationnamethai from lib_returnpolicy r, lib_location l where r.returnfrom = l.locationid order by l.locationnamethai")
        Dim selfcheck = db.GetRows("select locationid, value from lib_locationparameter where lower(key) = 'useselfcheck'")
        If branches Is Nothing OrElse returns Is Nothing OrElse selfcheck Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        dgvSetting.Rows.Clear()
        For Each b As DataRow In branches.Rows
            Dim id As String = b("locationid").ToString
            Dim printType As String
            Select Case b("printrecievetype").ToString
                Case "1"
                    printType = getMessage("กระดาษ A4")
                Case "2"
                    printType = getMessage("สลิป")
                Case Else
                    printType = getMessage("ไม่พิมพ์")
            End Select
            Dim from = String.Join(", ", returns.Select("locationid = " & CLng(Val(id))).Select(Function(r) r("locationnamethai").ToString))
            Dim sc = selfcheck.Select("locationid = " & CLng(Val(id)))
            Dim useSelfcheck = sc.Length > 0 AndAlso sc(0)("value").ToString.ToUpper = "TRUE"
            Dim i = dgvSetting.Rows.Add(b("locationnamethai").ToString, b("lostday").ToString, printType, from, getMessage(If(useSelfcheck, "ใช้", "ไม่ใช้")))
            dgvSetting.Rows(i).Tag = id
        Next
    End Sub

    Private Sub EditBranch(ByVal locationid As String)
        Using f As New FrmAddLocationSetting(locationid)
            If f.ShowDialog(Me) = DialogResult.OK Then LoadSetting()
        End Using
    End Sub
End Class
