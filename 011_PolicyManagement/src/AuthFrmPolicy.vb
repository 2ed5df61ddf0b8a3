Imports BelsaVik.Database

''' <summary>
''' The authority record's MARC policy: its tags (lib_authtag), and for the tag chosen its
''' subfields (lib_authsubfield) and indicators (lib_authindicator). Each list adds, views (double
''' click), edits and deletes through AuthFrmManagePolicy, AuthFrmManageSubfield and
''' AuthFrmManageIndicator; deleting a tag deletes its subfields and indicators with it.
''' </summary>
Public Class AuthFrmPolicy
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 60
    Private ReadOnly splMain As New SplitContainer With {.Dock = DockStyle.Fill, .Name = "splMain", .SplitterDistance = 420}
    Private ReadOnly splDetail As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal, .Name = "splDetail"}
    Friend ReadOnly dgvTag As DataGridView = NewGrid("dgvTag")
    Friend ReadOnly dgvSubfield As DataGridView = NewGrid("dgvSubfield")
    Friend ReadOnly dgvIndicator As DataGridView = NewGrid("dgvIndicator")

    Public Sub New()
        Text = getMessage("นโยบายระเบียนหลักฐาน")
        dgvTag.Columns.Add("TAGID", getMessage("เขตข้อมูล"))
        dgvTag.Columns.Add("TAGNAME", getMessage("คำอธิบาย"))
        dgvTag.Columns.Add("REPEATABLE", getMessage("การซ้ำ"))
        dgvSubfield.Columns.Add("SUBFIELD", getMessage("เขตข้อมูลย่อย"))
        dgvSubfield.Columns.Add("DESCRIPTION", getMessage("คำอธิบาย"))
        dgvSubfield.Columns.Add("REPEATABLE", getMessage("การซ้ำ"))
        dgvIndicator.Columns.Add("INDICATORNO", getMessage("ตำแหน่ง"))
        dgvIndicator.Columns.Add("INDICATORCODE", getMessage("ตัวบ่งชี้"))
        dgvIndicator.Columns.Add("DESCRIPTION", getMessage("คำอธิบาย"))
        splMain.Panel1.Controls.Add(dgvTag)
        splMain.Panel1.Controls.Add(NewBar(AddressOf AddTag, AddressOf EditTag, AddressOf DeleteTag, getMessage("เขตข้อมูล")))
        splDetail.Panel1.Controls.Add(dgvSubfield)
        splDetail.Panel1.Controls.Add(NewBar(AddressOf AddSubfield, AddressOf EditSubfield, AddressOf DeleteSubfield, getMessage("เขตข้อมูลย่อย")))
        splDetail.Panel2.Controls.Add(dgvIndicator)
        splDetail.Panel2.Controls.Add(NewBar(AddressOf AddIndicator, AddressOf EditIndicator, AddressOf DeleteIndicator, getMessage("ตัวบ่งชี้")))
        splMain.Panel2.Controls.Add(splDetail)
        pnlBackground.Controls.Add(splMain)
        AddHandler dgvTag.SelectionChanged, Sub() LoadDetail()
        AddHandler dgvTag.CellDoubleClick, Sub(s, e)
                                               If e.RowIndex >= 0 Then Open(New AuthFrmManagePolicy("view", CurrentTag))
                                           End Sub
        AddHandler dgvSubfield.CellDoubleClick, Sub(s, e)
                                                    If e.RowIndex >= 0 Then Open(New AuthFrmManageSubfield("view", CurrentTag, CStr(dgvSubfield.Rows(e.RowIndex).Cells(0).Value)))
                                                End Sub
        AddHandler dgvIndicator.CellDoubleClick, Sub(s, e)
                                                     If e.RowIndex >= 0 Then Open(New AuthFrmManageIndicator("view", CurrentTag, CStr(dgvIndicator.Rows(e.RowIndex).Cells(0).Value), CStr(dgvIndicator.Rows(e.RowIndex).Cells(1).Value)))
                                                 End Sub
    End Sub

    Private Shared Function NewGrid(ByVal name As String) As DataGridView
        Return New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .ReadOnly = True, .MultiSelect = False,
            .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
            .BackgroundColor = Color.White, .Name = name}
    End Function

    Private Function NewBar(ByVal add As EventHandler, ByVal edit As EventHandler, ByVal delete As EventHandler, ByVal caption As String) As ToolStrip
        Dim ts As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
        ts.Items.Add(New ToolStripLabel(caption))
        ts.Items.Add(New ToolStripButton(getMessage("เพิ่ม"), My.Resources.Add24, add))
        ts.Items.Add(New ToolStripButton(getMessage("แก้ไข"), My.Resources.Edit24x24, edit))
        ts.Items.Add(New ToolStripButton(getMessage("ลบ"), My.Resources.Delete24, delete))
        Return ts
    End Function

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        LoadTag()
    End Sub

    Private ReadOnly Property CurrentTag As String
        Get
            If dgvTag.CurrentRow Is Nothing Then Return ""
            Return CStr(dgvTag.CurrentRow.Cells(0).Value)
        End Get
    End Property

    Private Shared Sub Fill(ByVal dgv As DataGridView, ByVal dt As DataTable)
        dgv.Rows.Clear()
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            Dim i = dgv.Rows.Add()
            For Each c As DataGridViewColumn In dgv.Columns
                Dim v = r(c.Name).ToString
                If c.Name = "REPEATABLE" Then v = If(v = "1", "R", "NR")
                dgv.Rows(i).Cells(c.Index).Value = v
            Next
        Next
    End Sub

    Private Sub LoadTag()
        Dim keep = CurrentTag
        Fill(dgvTag, New DbExecute().GetRows("select TAGID, TAGNAME, REPEATABLE from LIB_AUTHTAG order by TAGID"))
        For Each r As DataGridViewRow In dgvTag.Rows
            If CStr(r.Cells(0).Value) = keep Then dgvTag.CurrentCell = r.Cells(0)
        Next
        LoadDetail()
    End Sub

    Private Sub LoadDetail()
        Dim db As New DbExecute
        Dim p As New SQLParam(":tagid", CurrentTag)
        Fill(dgvSubfield, db.GetRows("select SUBFIELD, DESCRIPTION, REPEATABLE from LIB_AUTHSUBFIELD where TAGID = :tagid order by SUBFIELD", p))
        Fill(dgvIndicator, db.GetRows("select INDICATORNO, INDICATORCODE, DESCRIPTION from LIB_AUTHINDICATOR where TAGID = :tagid order by INDICATORNO, INDICATORCODE", p))
    End Sub

    Private Sub Open(ByVal f As Form)
        Using f
            If f.ShowDialog(Me) = DialogResult.OK Then LoadTag()
        End Using
    End Sub

    Private Function HasTag() As Boolean
        If CurrentTag <> "" Then Return True
        MessageBox.Show(getMessage("กรุณาเลือกเขตข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Private Function Confirm(ByVal what As String) As Boolean
        Return MessageBox.Show(getMessage("ท่านต้องการลบ {0} ใช่หรือไม่", what), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

    Private Sub Run(ByVal sql As String, ParamArray ByVal params() As SQLParam)
        Dim db As New DbExecute
        db.Execute(sql, params)
        If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub AddTag(sender As Object, e As EventArgs)
        Open(New AuthFrmManagePolicy("insert", ""))
    End Sub

    Private Sub EditTag(sender As Object, e As EventArgs)
        If HasTag() Then Open(New AuthFrmManagePolicy("edit", CurrentTag))
    End Sub

    Private Sub DeleteTag(sender As Object, e As EventArgs)
        If Not HasTag() OrElse Not Confirm(CurrentTag) Then Return
        Dim p As New SQLParam(":tagid", CurrentTag)
        Run("delete from LIB_AUTHSUBFIELD where TAGID = :tagid", p)
        Run("delete from LIB_AUTHINDICATOR where TAGID = :tagid", p)
        Run("delete from LIB_AUTHTAG where TAGID = :tagid", p)
        LoadTag()
    End Sub

    Private Sub AddSubfield(sender As Object, e As EventArgs)
        If HasTag() Then Open(New AuthFrmManageSubfield("insert", CurrentTag, ""))
    End Sub

    Private Sub EditSubfield(sender As Object, e As EventArgs)
        If HasTag() AndAlso dgvSubfield.CurrentRow IsNot Nothing Then Open(New AuthFrmManageSubfield("edit", CurrentTag, CStr(dgvSubfield.CurrentRow.Cells(0).Value)))
    End Sub

    Private Sub DeleteSubfield(sender As Object, e As EventArgs)
        If dgvSubfield.CurrentRow Is Nothing Then Return
        Dim code = CStr(dgvSubfield.CurrentRow.Cells(0).Value)
        If Not Confirm(CurrentTag & " $" & code) Then Return
        Run("delete from LIB_AUTHSUBFIELD where TAGID = :tagid and SUBFIELD = :subfield", New SQLParam(":tagid", CurrentTag), New SQLParam(":subfield", code))
        LoadDetail()
    End Sub

    Private Sub AddIndicator(sender As Object, e As EventArgs)
        If HasTag() Then Open(New AuthFrmManageIndicator("insert", CurrentTag, "", ""))
    End Sub

    Private Sub EditIndicator(sender As Object, e As EventArgs)
        If HasTag() AndAlso dgvIndicator.CurrentRow IsNot Nothing Then Open(New AuthFrmManageIndicator("edit", CurrentTag, CStr(dgvIndicator.CurrentRow.Cells(0).Value), CStr(dgvIndicator.CurrentRow.Cells(1).Value)))
    End Sub

    Private Sub DeleteIndicator(sender As Object, e As EventArgs)
        If dgvIndicator.CurrentRow Is Nothing Then Return
        Dim no = CStr(dgvIndicator.CurrentRow.Cells(0).Value), code = CStr(dgvIndicator.CurrentRow.Cells(1).Value)
        If Not Confirm(CurrentTag & " " & no & " " & code) Then Return
        Run("delete from LIB_AUTHINDICATOR where TAGID = :tagid and INDICATORNO = :no and INDICATORCODE = :code", New SQLParam(":tagid", CurrentTag), New SQLParam(":no", no), New SQLParam(":code", code))
        LoadDetail()
    End Sub
End Class
