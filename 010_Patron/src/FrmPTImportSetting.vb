Imports BelsaVik.Database

''' <summary>
''' The values an imported patron gets for fields its file lacks (FrmVerifyImport): the library
''' location, the name prefix and an expiry date, kept for the officer (ptimport settings); a new
''' card also starts today, active, unlocked, with the file server's default photo.
''' </summary>
Public Class FrmPTImportSetting
    Inherits BelsaVik._inheritForm

    Private WithEvents cboLocation As New ComboBox With {.Name = "cboLocation", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(150, 14), .Width = 260}
    Private WithEvents cboPrefix As New ComboBox With {.Name = "cboPrefix", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(150, 46), .Width = 260}
    Private WithEvents dtpExpire As New DateTimePicker With {.Name = "dtpExpire", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Location = New Point(150, 78), .Width = 160}
    Private WithEvents btnOk As New Button With {.Name = "btnOk", .Text = "บันทึก", .Location = New Point(230, 118), .Size = New Size(90, 30)}
    Private WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "ยกเลิก", .Location = New Point(326, 118), .Size = New Size(84, 30), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "ตั้งค่าการนำเข้าข้อมูลสมาชิก"
        ClientSize = New Size(430, 190)
        StartPosition = FormStartPosition.CenterParent
        Dim y As Integer = 17
        For Each caption In {"สาขาห้องสมุด", "คำนำหน้า", "วันหมดอายุ"}
            pnlBackground.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, y), .AutoSize = True})
            y += 32
        Next
        pnlBackground.Controls.AddRange({cboLocation, cboPrefix, dtpExpire, btnOk, btnCancel})
        Dim db As New DbExecute
        cboLocation.DataSource = db.GetRows(PtMod.GetLocationIDNameSQL)
        cboLocation.ValueMember = "locationid"
        cboLocation.DisplayMember = "displaylocation"
        cboPrefix.DataSource = db.GetRows("select prefixid, prefixnamethai from lib_prefix where prefixstatus = 1 order by prefixid")
        cboPrefix.ValueMember = "prefixid"
        cboPrefix.DisplayMember = "prefixnamethai"
        Dim d = Defaults()
        cboLocation.SelectedValue = CDec(Val(d("LOCATIONID")))
        cboPrefix.SelectedValue = CDec(Val(d("PREFIXID")))
        dtpExpire.Checked = d.ContainsKey("EXPIREDATE")
        If dtpExpire.Checked Then dtpExpire.Value = CDate(BelsaVik.Dates.DateTime.to_ShortDate(d("EXPIREDATE")))
    End Sub

    ''' <summary>Field name to value for the fields a new imported patron is given by default.</summary>
    Public Shared Function Defaults() As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String) From {
            {"LOCATIONID", GetSetting("belsavik3_0", "ptimport", "LOCATIONID", BelsaVik.Library.LibConfig.LocationID)},
            {"PREFIXID", GetSetting("belsavik3_0", "ptimport", "PREFIXID", "1")},
            {"STARTDATE", BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)},
            {"USERSTATUS", "1"}, {"STATUS", "1"}, {"LOCKED", "0"}, {"PRIORITY", "0"}, {"PICPATH", "default.jpg"},
            {"EMPSTATUS", "1"}, {"STUDENTSTATUS", "1"}, {"EXTSTATUS", "1"}}
        Dim expire As String = GetSetting("belsavik3_0", "ptimport", "EXPIREDATE", "")
        If expire <> "" Then d.Add("EXPIREDATE", expire)
        Return d
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If cboLocation.SelectedIndex = -1 OrElse cboPrefix.SelectedIndex = -1 Then
            MessageBox.Show(getMessage("โปรดระบุข้อมูลให้ครบถ้วน"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        SaveSetting("belsavik3_0", "ptimport", "LOCATIONID", cboLocation.SelectedValue.ToString)
        SaveSetting("belsavik3_0", "ptimport", "PREFIXID", cboPrefix.SelectedValue.ToString)
        SaveSetting("belsavik3_0", "ptimport", "EXPIREDATE", If(dtpExpire.Checked, dtpExpire.Value.ToString("yyyyMMdd"), ""))
        DialogResult = DialogResult.OK
    End Sub
End Class
