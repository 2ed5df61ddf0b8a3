Imports BelsaVik.Database

''' <summary>
''' The messages the self-check (SIP2) service shows, one column of lib_sip2msg each, in the
''' language chosen (lib_sip2lang). A message is changed in FrmEditSIP2Msg (double click).
''' </summary>
Public Class FrmPOCirSIP2
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 172
    Private ReadOnly tsSIP2 As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly tslLanguage As New ToolStripLabel
    Friend ReadOnly tscLanguage As New ToolStripComboBox With {.Name = "tscLanguage", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Private ReadOnly tsbEdit As New ToolStripButton With {.Name = "tsbEdit", .Image = My.Resources.Edit24x24, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
    Friend ReadOnly dgvMessage As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .ReadOnly = True,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        .BackgroundColor = Color.White, .Name = "dgvMessage", .MultiSelect = False}

    Public Sub New()
        Text = getMessage("ข้อความ SIP2")
        tslLanguage.Text = getMessage("ภาษา")
        tsbEdit.Text = getMessage("แก้ไข")
        tsSIP2.Items.AddRange({tslLanguage, tscLanguage, tsbEdit})
        dgvMessage.Columns.Add("colMsgID", getMessage("รหัสข้อความ"))
        dgvMessage.Columns.Add("colMessage", getMessage("ข้อความ"))
        dgvMessage.Columns(0).FillWeight = 30
        pnlBackground.Controls.Add(dgvMessage)
        pnlBackground.Controls.Add(tsSIP2)
        AddHandler tscLanguage.SelectedIndexChanged, Sub() LoadMessage()
        AddHandler tsbEdit.Click, Sub()
                                      If dgvMessage.CurrentRow IsNot Nothing Then EditMessage(dgvMessage.CurrentRow.Index)
                                  End Sub
        AddHandler dgvMessage.CellDoubleClick, Sub(s, e)
                                                   If e.RowIndex >= 0 Then EditMessage(e.RowIndex)
                                               End Sub
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Dim db As New DbExecute
        Dim langs = db.GetRows("select code, language from lib_sip2lang order by code")
        If langs Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim current = tscLanguage.Text
        tscLanguage.Items.Clear()
        For Each r As DataRow In langs.Rows
            tscLanguage.Items.Add(r("language").ToString)
        Next
        If tscLanguage.Items.Count > 0 Then tscLanguage.SelectedIndex = Math.Max(0, tscLanguage.Items.IndexOf(current))
    End Sub

    ''' <summary>Every message of the chosen language: each column of its lib_sip2msg row but langcode.</summary>
    Private Sub LoadMessage()
        Dim db As New DbExecute
        Dim dt = db.GetRows("select msg.* from lib_sip2msg msg join lib_sip2lang l on msg.langcode = l.code where l.language = :language", New SQLParam(":language", tscLanguage.Text))
        dgvMessage.Rows.Clear()
        If dt Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If dt.Rows.Count = 0 Then Return
        For Each c As DataColumn In dt.Columns
            If c.ColumnName.ToLower = "langcode" Then Continue For
            dgvMessage.Rows.Add(c.ColumnName.ToLower, dt.Rows(0)(c).ToString)
        Next
    End Sub

    Private Sub EditMessage(ByVal index As Integer)
        Using f As New FrmEditSIP2Msg
            f.Language = tscLanguage.Text
            f.MessageID = CStr(dgvMessage.Rows(index).Cells(0).Value)
            f.SIP2Message = CStr(dgvMessage.Rows(index).Cells(1).Value)
            If f.ShowDialog(Me) = DialogResult.OK Then LoadMessage()
        End Using
    End Sub
End Class
