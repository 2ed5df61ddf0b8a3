Imports BelsaVik.Database

''' <summary>
''' Whether the issues of one branch are gathered into volumes for binding automatically
''' (lib_srlbindingparameter.autoprepare Yes/No). An empty branch id adds a branch that has no
''' setting yet; a branch id edits that branch's setting.
''' </summary>
Public Class FrmSrlAddBindPara
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 41
    Private ReadOnly locationID As String
    Friend ReadOnly cmbLocation As New ComboBox With {.Name = "cmbLocation", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
    Friend ReadOnly rdbYes As New RadioButton With {.Name = "rdbYes", .AutoSize = True}
    Friend ReadOnly rdbNo As New RadioButton With {.Name = "rdbNo", .AutoSize = True, .Checked = True}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New(ByVal locationID As String)
        Me.locationID = If(locationID, "")
        Text = getMessage(If(Me.locationID = "", "เพิ่มการรวบตัวเล่ม", "แก้ไขการรวบตัวเล่ม"))
        Size = New Size(440, 210)
        StartPosition = FormStartPosition.CenterParent
        AllowResize = False
        rdbYes.Text = getMessage("รวบตัวเล่มให้อัตโนมัติ")
        rdbNo.Text = getMessage("ไม่รวบตัวเล่ม")
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        Dim tlp As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        tlp.Controls.Add(New Label With {.Text = getMessage("สาขา"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
        tlp.Controls.Add(cmbLocation, 1, 0)
        tlp.Controls.Add(rdbYes, 1, 1)
        tlp.Controls.Add(rdbNo, 1, 2)
        Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = True, .Dock = DockStyle.Fill}
        buttons.Controls.AddRange({btnCancel, btnSave})
        tlp.Controls.Add(buttons, 1, 3)
        pnlBackground.Controls.Add(tlp)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        Dim db As New DbExecute
        Dim locs = db.GetRows("select locationid, locationinitial || ' - ' || locationnamethai as locationname from lib_location where locationstatus = '1' order by locationid")
        If locs IsNot Nothing Then
            cmbLocation.DisplayMember = "locationname"
            cmbLocation.ValueMember = "locationid"
            cmbLocation.DataSource = locs
        End If
        If Me.locationID <> "" Then
            cmbLocation.SelectedValue = CDec(Val(Me.locationID))
            cmbLocation.Enabled = False
            rdbYes.Checked = db.GetResult("select autoprepare from lib_srlbindingparameter where locationid = :locationid", New SQLParam(":locationid", Me.locationID)) = "Yes"
            rdbNo.Checked = Not rdbYes.Checked
        End If
    End Sub

    Private Sub Save()
        If cmbLocation.SelectedValue Is Nothing Then
            MessageBox.Show(getMessage("กรุณาเลือกสาขา"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim loc As String = cmbLocation.SelectedValue.ToString
        Dim db As New DbExecute
        Dim params = {New SQLParam(":autoprepare", If(rdbYes.Checked, "Yes", "No")), New SQLParam(":locationid", loc)}
        If locationID = "" Then
            If Val(db.GetResult("select count(*) from lib_srlbindingparameter where locationid = :locationid", New SQLParam(":locationid", loc))) > 0 Then
                MessageBox.Show(getMessage("สาขานี้กำหนดการรวบตัวเล่มแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            db.Execute("insert into lib_srlbindingparameter(autoprepare, locationid) values(:autoprepare, :locationid)", params)
        Else
            db.Execute("update lib_srlbindingparameter set autoprepare = :autoprepare where locationid = :locationid", params)
        End If
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
