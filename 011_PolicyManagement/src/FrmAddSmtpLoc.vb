''' <summary>
''' The mail server one branch sends its notices through: UcSMTPsetting over that branch's row of
''' lib_location. Closing returns OK, so the caller lists the branches' servers again.
''' </summary>
Public Class FrmAddSmtpLoc
    Inherits BelsaVik._inheritForm

    Private ReadOnly ucSmtp As UcSMTPsetting
    Private ReadOnly btnClose As New Button With {.Name = "btnClose", .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New(ByVal locationid As String)
        ucSmtp = New UcSMTPsetting(locationid) With {.Dock = DockStyle.Fill}
        Text = getMessage("ตั้งค่า SMTP ของสาขา")
        Size = New Size(520, 420)
        StartPosition = FormStartPosition.CenterParent
        btnClose.Text = getMessage("ปิด")
        pnlBackground.Controls.Add(ucSmtp)
        pnlBackground.Controls.Add(btnClose)
        AddHandler btnClose.Click, Sub()
                                       DialogResult = DialogResult.OK
                                   End Sub
    End Sub
End Class
