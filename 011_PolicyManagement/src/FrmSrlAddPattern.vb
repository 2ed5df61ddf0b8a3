Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' One serial registration pattern (lib_srltemplate): a caption-and-pattern field (853 and its
''' kin) with a name, its indicators and its subfields, shown with the library's subfield sign
''' (LibConfig.SubfieldCode) and stored in MARC form. The field is checked against the holdings
''' tags, indicators and subfields (SRLVerifyTag), and a new pattern may not repeat an existing one
''' of the same tag.
''' </summary>
Public Class FrmSrlAddPattern
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 43
    Private ReadOnly tagID As Integer
    Private ReadOnly tmpID As Integer
    Private ReadOnly isNew As Boolean
    Friend ReadOnly txtName As New TextBox With {.Name = "txtName", .Width = 360}
    Friend ReadOnly txtInd1 As New TextBox With {.Name = "txtInd1", .Width = 30, .MaxLength = 1}
    Friend ReadOnly txtInd2 As New TextBox With {.Name = "txtInd2", .Width = 30, .MaxLength = 1}
    Friend ReadOnly txtData As New TextBox With {.Name = "txtData", .Width = 420}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}

    Public Sub New(ByVal tagID As Integer, ByVal data As String, ByVal ind1 As String, ByVal ind2 As String, ByVal tmpID As Integer, ByVal tmpName As String, ByVal isNew As Boolean)
        Me.tagID = tagID
        Me.tmpID = tmpID
        Me.isNew = isNew
        Text = getMessage(If(isNew, "เพิ่มรูปแบบการลงทะเบียน", "แก้ไขรูปแบบการลงทะเบียน")) & " (" & tagID & ")"
        Size = New Size(580, 260)
        StartPosition = FormStartPosition.CenterParent
        AllowResize = False
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        txtName.Text = tmpName
        txtInd1.Text = ind1
        txtInd2.Text = ind2
        txtData.Text = If(data = "", BelsaVik.Library.LibConfig.SubfieldCode & "8 1 " & BelsaVik.Library.LibConfig.SubfieldCode & "a ", data)
        Dim tlp As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        Dim rows() As KeyValuePair(Of String, Control) = {
            New KeyValuePair(Of String, Control)("ชื่อรูปแบบ", txtName), New KeyValuePair(Of String, Control)("ตัวบ่งชี้ 1", txtInd1),
            New KeyValuePair(Of String, Control)("ตัวบ่งชี้ 2", txtInd2), New KeyValuePair(Of String, Control)("ข้อมูล", txtData)}
        For i As Integer = 0 To rows.Length - 1
            tlp.Controls.Add(New Label With {.Text = getMessage(rows(i).Key), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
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
    End Sub

    Private Sub Save()
        Dim name As String = txtName.Text.Trim
        Dim data As String = txtData.Text.Trim
        If name = "" OrElse data = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อรูปแบบและข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If SRLGlobalVar.dsVerify Is Nothing OrElse Not SRLGlobalVar.dsVerify.Tables.Contains("tag") Then
            SRLGlobalVar.dsVerify = New DataSet
            SRLVerifyTag.setVerify(SRLVerifyTag.MarcType.Holding)
        End If
        If Not SRLVerifyTag.Verify(tagID.ToString, txtInd1.Text, txtInd2.Text, data) Then Return
        Dim fn As New SRLFunction
        If isNew AndAlso fn.isTmpTagRep(data, tagID.ToString) Then
            MessageBox.Show(getMessage("มีรูปแบบการลงทะเบียนนี้แล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim stored As String = fn.Disp2Marc(tagID.ToString, data).Replace("''", "'")
        Dim db As New DbExecute
        Dim params = {New SQLParam(":tmpname", name), New SQLParam(":indicator1", txtInd1.Text), New SQLParam(":indicator2", txtInd2.Text),
                      New SQLParam(":tmpdata", stored, OracleDbType.Varchar2, 4000), New SQLParam(":tmptagid", tagID.ToString),
                      New SQLParam(":tmpid", If(isNew, fn.genTemplateID.ToString, tmpID.ToString))}
        If isNew Then
            db.Execute("insert into lib_srltemplate(tmpname, indicator1, indicator2, tmpdata, tmptagid, tmpid) values(:tmpname, :indicator1, :indicator2, :tmpdata, :tmptagid, :tmpid)", params)
        Else
            db.Execute("update lib_srltemplate set tmpname = :tmpname, indicator1 = :indicator1, indicator2 = :indicator2, tmpdata = :tmpdata, tmptagid = :tmptagid where tmpid = :tmpid", params)
        End If
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
