Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' One claim letter (lib_srlclaimmessage) the serial claims (SerialControl FrmMainClaim) start
''' from: the branch, acquisition type and language it is for, its subject, the receiver line and
''' the message. Id 0 adds a letter. A branch takes one letter per acquisition type and language.
''' </summary>
Public Class FrmSrlAddClaimDoc
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 42
    Private ReadOnly docID As Integer
    Friend ReadOnly cmbLocation As New ComboBox With {.Name = "cmbLocation", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
    Friend ReadOnly cmbAcq As New ComboBox With {.Name = "cmbAcq", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend ReadOnly cmbLang As New ComboBox With {.Name = "cmbLang", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend ReadOnly txtSubject As New TextBox With {.Name = "txtSubject", .Width = 420}
    Friend ReadOnly txtReceiver As New TextBox With {.Name = "txtReceiver", .Width = 420}
    Friend ReadOnly txtMessage As New TextBox With {.Name = "txtMessage", .Width = 420, .Height = 160, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    ''' <summary>The acquisition types a letter may be for, as the claim list shows them.</summary>
    Public Shared ReadOnly AcqTypes As String() = {"ซื้อ", "บอกรับ", "อภินันทนาการ", "แลกเปลี่ยน"}

    Public Sub New(ByVal docID As Integer)
        Me.docID = docID
        Text = getMessage(If(docID = 0, "เพิ่มเอกสารทวง", "แก้ไขเอกสารทวง"))
        Size = New Size(600, 440)
        StartPosition = FormStartPosition.CenterParent
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        cmbAcq.Items.AddRange(AcqTypes)
        cmbLang.Items.AddRange({getMessage("ไทย"), getMessage("อังกฤษ")})
        cmbAcq.SelectedIndex = 0
        cmbLang.SelectedIndex = 0
        Dim tlp As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        Dim rows() As KeyValuePair(Of String, Control) = {
            New KeyValuePair(Of String, Control)("สาขา", cmbLocation), New KeyValuePair(Of String, Control)("ประเภทการได้มา", cmbAcq),
            New KeyValuePair(Of String, Control)("ภาษา", cmbLang), New KeyValuePair(Of String, Control)("เรื่อง", txtSubject),
            New KeyValuePair(Of String, Control)("เรียน", txtReceiver), New KeyValuePair(Of String, Control)("ข้อความ", txtMessage)}
        For i As Integer = 0 To rows.Length - 1
            tlp.Controls.Add(New Label With {.Text = getMessage(rows(i).Key), .AutoSize = True, .Anchor = AnchorStyles.Left Or AnchorStyles.Top}, 0, i)
            tlp.Controls.Add(rows(i).Value, 1, i)
        Next
        Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = True, .Dock = DockStyle.Fill}
        buttons.Controls.AddRange({btnCancel, btnSave})
        tlp.Controls.Add(buttons, 1, rows.Length)
        pnlBackground.Controls.Add(tlp)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        Dim db As New DbExecute
        Dim locs = db.GetRows("select locationid, locationnamethai from lib_location where locationstatus = '1' order by locationid")
        If locs IsNot Nothing Then
            cmbLocation.DisplayMember = "locationnamethai"
            cmbLocation.ValueMember = "locationid"
            cmbLocation.DataSource = locs
        End If
        If docID <> 0 Then
            Dim dt = db.GetRows("select * from lib_srlclaimmessage where cdid = :cdid", New SQLParam(":cdid", docID.ToString))
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    cmbLocation.SelectedValue = CDec(Val(.Item("locationid").ToString))
                    cmbAcq.SelectedIndex = Math.Max(0, Array.IndexOf(AcqTypes, .Item("acqtype").ToString))
                    cmbLang.SelectedIndex = If(.Item("language").ToString = "eng", 1, 0)
                    txtSubject.Text = .Item("subject").ToString
                    txtReceiver.Text = .Item("receiver").ToString
                    txtMessage.Text = .Item("message1").ToString
                End With
            End If
        End If
    End Sub

    Private Sub Save()
        If cmbLocation.SelectedValue Is Nothing OrElse txtMessage.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณาระบุสาขาและข้อความ"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim lang As String = If(cmbLang.SelectedIndex = 1, "eng", "tha")
        Dim db As New DbExecute
        Dim same = db.GetResult("select count(*) from lib_srlclaimmessage where locationid = :locationid and acqtype = :acqtype and language = :language and cdid <> :cdid",
                                New SQLParam(":locationid", cmbLocation.SelectedValue.ToString), New SQLParam(":acqtype", cmbAcq.Text), New SQLParam(":language", lang), New SQLParam(":cdid", docID.ToString))
        If Val(same) > 0 Then
            MessageBox.Show(getMessage("สาขานี้มีเอกสารทวงประเภทและภาษานี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim id As String = If(docID = 0, db.GetResult("select nvl(max(cdid), 0) + 1 from lib_srlclaimmessage"), docID.ToString)
        Dim params = {New SQLParam(":locationid", cmbLocation.SelectedValue.ToString), New SQLParam(":acqtype", cmbAcq.Text), New SQLParam(":language", lang),
                      New SQLParam(":subject", txtSubject.Text.Trim, OracleDbType.Varchar2, 255), New SQLParam(":receiver", txtReceiver.Text.Trim, OracleDbType.Varchar2, 255),
                      New SQLParam(":message1", txtMessage.Text.Trim, OracleDbType.Varchar2, 4000), New SQLParam(":cdid", id)}
        If docID = 0 Then
            db.Execute("insert into lib_srlclaimmessage(locationid, acqtype, language, subject, receiver, message1, cdid) values(:locationid, :acqtype, :language, :subject, :receiver, :message1, :cdid)", params)
        Else
            db.Execute("update lib_srlclaimmessage set locationid = :locationid, acqtype = :acqtype, language = :language, subject = :subject, receiver = :receiver, message1 = :message1 where cdid = :cdid", params)
        End If
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
