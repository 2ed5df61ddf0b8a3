Imports BelsaVik.Database

''' <summary>
''' One search-index rule (lib_ipolicy): which bib tag feeds which index type, whether its
''' indicators count, which subfields are taken and the tab it shows under. The types are the
''' index types the index builder knows (BelsaVik IndexApp IdxType), which parses each rule's type.
''' A rule needs a type and a tag, and a type takes each tag once.
''' </summary>
Public Class FrmBibIndex
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 22
    Public Shared ReadOnly IndexTypes As String() = {"AUTHOR", "TITLE", "SUBJECT", "ISBN", "CALLNO", "JOURNAL", "PUBLISHER", "KEYWORD", "SERIES", "CALLNOLC", "CALLNODC", "CALLNONLM", "CALLLOCAL"}
    Private ReadOnly policyID As String
    Private ReadOnly tlpIndex As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 7, .Padding = New Padding(8)}
    Friend ReadOnly cboType As New ComboBox With {.Name = "cboType", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend ReadOnly cboTag As New ComboBox With {.Name = "cboTag", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
    Friend ReadOnly chkIndicator1 As New CheckBox With {.Name = "chkIndicator1", .AutoSize = True}
    Friend ReadOnly chkIndicator2 As New CheckBox With {.Name = "chkIndicator2", .AutoSize = True}
    Friend ReadOnly txtSubfield As New TextBox With {.Name = "txtSubfield", .Width = 200}
    Friend ReadOnly txtDisplay As New TextBox With {.Name = "txtDisplay", .Width = 200}
    Private ReadOnly pnlButton As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = True, .Dock = DockStyle.Fill}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New()
        Me.New("")
    End Sub

    Public Sub New(ByVal policyID As String)
        Me.policyID = If(policyID, "")
        Text = getMessage(If(Me.policyID = "", "เพิ่มการทำดรรชนี", "แก้ไขการทำดรรชนี"))
        Size = New Size(520, 330)
        StartPosition = FormStartPosition.CenterParent
        AllowResize = False
        chkIndicator1.Text = getMessage("ใช้ตัวบ่งชี้ 1")
        chkIndicator2.Text = getMessage("ใช้ตัวบ่งชี้ 2")
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        cboType.Items.AddRange(IndexTypes)
        Dim rows() As KeyValuePair(Of String, Control) = {
            New KeyValuePair(Of String, Control)("ประเภทดรรชนี", cboType), New KeyValuePair(Of String, Control)("เขตข้อมูล", cboTag),
            New KeyValuePair(Of String, Control)("", chkIndicator1), New KeyValuePair(Of String, Control)("", chkIndicator2),
            New KeyValuePair(Of String, Control)("เขตข้อมูลย่อย", txtSubfield), New KeyValuePair(Of String, Control)("ชื่อที่แสดง", txtDisplay)}
        For i As Integer = 0 To rows.Length - 1
            tlpIndex.Controls.Add(New Label With {.Text = If(rows(i).Key = "", "", getMessage(rows(i).Key)), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            tlpIndex.Controls.Add(rows(i).Value, 1, i)
        Next
        pnlButton.Controls.AddRange({btnCancel, btnSave})
        tlpIndex.Controls.Add(pnlButton, 1, rows.Length)
        pnlBackground.Controls.Add(tlpIndex)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        LoadRule()
    End Sub

    Private Sub LoadRule()
        Dim db As New DbExecute
        Dim tags = db.GetRows("select tagid, tagname from lib_bibtag order by tagid")
        If tags IsNot Nothing Then
            For Each t As DataRow In tags.Rows
                cboTag.Items.Add(t("tagid").ToString & " - " & t("tagname").ToString)
            Next
        End If
        If policyID = "" Then Return
        Dim dt = db.GetRows("select type, tagid, indicator1, indicator2, subfield, display from lib_ipolicy where policyid = :policyid", New SQLParam(":policyid", policyID))
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return
        With dt.Rows(0)
            cboType.SelectedIndex = Array.IndexOf(IndexTypes, .Item("type").ToString.ToUpper)
            For i As Integer = 0 To cboTag.Items.Count - 1
                If cboTag.Items(i).ToString.StartsWith(.Item("tagid").ToString & " ") Then cboTag.SelectedIndex = i
            Next
            chkIndicator1.Checked = .Item("indicator1").ToString = "1"
            chkIndicator2.Checked = .Item("indicator2").ToString = "1"
            txtSubfield.Text = .Item("subfield").ToString
            txtDisplay.Text = .Item("display").ToString
        End With
    End Sub

    Private Sub Save()
        If cboType.SelectedIndex < 0 OrElse cboTag.SelectedIndex < 0 Then
            MessageBox.Show(getMessage("กรุณาระบุประเภทดรรชนีและเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim type As String = cboType.Text
        Dim tag As String = cboTag.Text.Split(" "c)(0)
        Dim db As New DbExecute
        Dim same = db.GetResult("select count(*) from lib_ipolicy where type = :type and tagid = :tagid and policyid <> :policyid",
                                New SQLParam(":type", type), New SQLParam(":tagid", tag), New SQLParam(":policyid", If(policyID = "", "0", policyID)))
        If Val(same) > 0 Then
            MessageBox.Show(getMessage("มีการทำดรรชนี เขตข้อมูล ""{0}"" ประเภท ""{1}"" แล้ว", tag, type), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim params = {New SQLParam(":type", type), New SQLParam(":tagid", tag), New SQLParam(":indicator1", If(chkIndicator1.Checked, "1", "0")),
                      New SQLParam(":indicator2", If(chkIndicator2.Checked, "1", "0")), New SQLParam(":subfield", txtSubfield.Text.Trim),
                      New SQLParam(":display", txtDisplay.Text.Trim), New SQLParam(":policyid", policyID)}
        If policyID = "" Then
            params(6) = New SQLParam(":policyid", db.GetResult("select nvl(max(policyid), 0) + 1 from lib_ipolicy"))
            db.Execute("insert into lib_ipolicy(type, tagid, indicator1, indicator2, subfield, display, policyid) values(:type, :tagid, :indicator1, :indicator2, :subfield, :display, :policyid)", params)
        Else
            db.Execute("update lib_ipolicy set type = :type, tagid = :tagid, indicator1 = :indicator1, indicator2 = :indicator2, subfield = :subfield, display = :display where policyid = :policyid", params)
        End If
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
