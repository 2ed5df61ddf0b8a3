Imports BelsaVik.Database

''' <summary>
''' One suggestion cycle (lib_acqsuggestioncycle): the dates patrons' purchase suggestions are
''' taken in and its description. The cycle ends on or after the day it starts.
''' </summary>
Public Class FrmEditCycle
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 128
    Private ReadOnly cycID As String
    Friend ReadOnly dtpStart As New DateTimePicker With {.Name = "dtpStart", .Format = DateTimePickerFormat.Long, .Width = 220}
    Friend ReadOnly dtpEnd As New DateTimePicker With {.Name = "dtpEnd", .Format = DateTimePickerFormat.Long, .Width = 220}
    Friend ReadOnly txtDesc As New TextBox With {.Name = "txtDesc", .Width = 320}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New(ByVal cycID As String, ByVal no As String)
        Me.cycID = cycID
        Text = getMessage("แก้ไขรอบการเสนอซื้อ รอบที่ {0}", no)
        Size = New Size(480, 230)
        StartPosition = FormStartPosition.CenterParent
        AllowResize = False
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        Dim tlp As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        tlp.Controls.Add(New Label With {.Text = getMessage("วันที่เริ่มต้น"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
        tlp.Controls.Add(dtpStart, 1, 0)
        tlp.Controls.Add(New Label With {.Text = getMessage("วันที่สิ้นสุด"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 1)
        tlp.Controls.Add(dtpEnd, 1, 1)
        tlp.Controls.Add(New Label With {.Text = getMessage("คำอธิบาย"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 2)
        tlp.Controls.Add(txtDesc, 1, 2)
        Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = True, .Dock = DockStyle.Fill}
        buttons.Controls.AddRange({btnCancel, btnSave})
        tlp.Controls.Add(buttons, 1, 3)
        pnlBackground.Controls.Add(tlp)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        Dim dt = New DbExecute().GetRows("select startdate, enddate, cycdesc from lib_acqsuggestioncycle where cycid = :cycid", New SQLParam(":cycid", cycID))
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            If dt.Rows(0)("startdate").ToString.Length = 8 Then dtpStart.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("startdate").ToString, "/")
            If dt.Rows(0)("enddate").ToString.Length = 8 Then dtpEnd.Value = BelsaVik.Dates.DateTime.Format(dt.Rows(0)("enddate").ToString, "/")
            txtDesc.Text = dt.Rows(0)("cycdesc").ToString
        End If
    End Sub

    Private Sub Save()
        If dtpEnd.Value.Date < dtpStart.Value.Date Then
            MessageBox.Show(getMessage("วันที่สิ้นสุดต้องไม่ก่อนวันที่เริ่มต้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If txtDesc.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุคำอธิบาย"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim th As New Globalization.CultureInfo("th-TH")
        Dim db As New DbExecute
        db.Execute("update lib_acqsuggestioncycle set startdate = :startdate, enddate = :enddate, cycdesc = :cycdesc where cycid = :cycid",
                   New SQLParam(":startdate", dtpStart.Value.ToString("yyyyMMdd", th)), New SQLParam(":enddate", dtpEnd.Value.ToString("yyyyMMdd", th)),
                   New SQLParam(":cycdesc", txtDesc.Text.Trim), New SQLParam(":cycid", cycID))
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
