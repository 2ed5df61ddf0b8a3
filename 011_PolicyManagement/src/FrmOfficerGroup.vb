Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' One officer group (lib_ptofficergroup) and the privileges it holds (lib_ptofficeraccess): its
''' name, description and status, and a tree of the roles (lib_ptofficerrole) under each module
''' (lib_systemcontrol), ticked where the group holds the role. New_Record adds a group, Edit_Record
''' changes one, View_Record shows one read-only. A group needs a name no other active group has.
''' </summary>
Public Class FrmOfficerGroup
    Inherits BelsaVik._inheritForm

    Private Const FormID As Integer = 13
    Private ReadOnly mode As OpenMode
    Private groupID As String

    Private ReadOnly tlpGroup As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .RowCount = 3, .AutoSize = True, .Name = "tlpGroup"}
    Private ReadOnly lblName As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly lblDesc As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly lblStatus As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Friend ReadOnly txtGroupName As New TextBox With {.Name = "txtGroupName", .Width = 360}
    Friend ReadOnly txtGroupDesc As New TextBox With {.Name = "txtGroupDesc", .Width = 360}
    Friend ReadOnly cboStatus As New ComboBox With {.Name = "cboStatus", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
    Friend ReadOnly trvRole As New TreeView With {.Dock = DockStyle.Fill, .CheckBoxes = True, .Name = "trvRole"}
    Private ReadOnly pnlButton As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
    Friend ReadOnly btnSave As New Button With {.Name = "btnSave", .AutoSize = True}
    Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .AutoSize = True}
    Private checking As Boolean

    Public Sub New(ByVal mode As OpenMode, ByVal groupID As String)
        Me.mode = mode
        Me.groupID = groupID
        Size = New Size(560, 600)
        StartPosition = FormStartPosition.CenterParent
        lblName.Text = getMessage("ชื่อกลุ่มผู้ใช้")
        lblDesc.Text = getMessage("รายละเอียด")
        lblStatus.Text = getMessage("สถานะ")
        btnSave.Text = getMessage("บันทึก")
        btnCancel.Text = getMessage("ยกเลิก")
        cboStatus.Items.AddRange({getMessage("ใช้งาน"), getMessage("ปิดการใช้งาน")})
        cboStatus.SelectedIndex = 0
        tlpGroup.Controls.Add(lblName, 0, 0)
        tlpGroup.Controls.Add(txtGroupName, 1, 0)
        tlpGroup.Controls.Add(lblDesc, 0, 1)
        tlpGroup.Controls.Add(txtGroupDesc, 1, 1)
        tlpGroup.Controls.Add(lblStatus, 0, 2)
        tlpGroup.Controls.Add(cboStatus, 1, 2)
        pnlButton.Controls.AddRange({btnCancel, btnSave})
        pnlBackground.Controls.Add(trvRole)
        pnlBackground.Controls.Add(tlpGroup)
        pnlBackground.Controls.Add(pnlButton)
        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnCancel.Click, Sub()
                                        DialogResult = DialogResult.Cancel
                                    End Sub
        AddHandler trvRole.AfterCheck, AddressOf trvRole_AfterCheck
        Select Case mode
            Case OpenMode.New_Record
                Text = getMessage("เพิ่มกลุ่มผู้ใช้")
            Case OpenMode.Edit_Record
                Text = getMessage("แก้ไขกลุ่มผู้ใช้")
            Case Else
                Text = getMessage("แสดงข้อมูลกลุ่มผู้ใช้")
                txtGroupName.ReadOnly = True
                txtGroupDesc.ReadOnly = True
                cboStatus.Enabled = False
                btnSave.Visible = False
        End Select
        LoadGroup()
    End Sub

    ''' <summary>The role tree, ticked with the group's roles, and the group's own fields.</summary>
    Private Sub LoadGroup()
        Dim db As New DbExecute
        Dim held As New HashSet(Of String)
        If groupID <> "" AndAlso mode <> OpenMode.New_Record Then
            Dim g As DataTable = db.GetRows("select offgrpname, offgrpdescript, offgrpstatus from lib_ptofficergroup where offgrpid = :offgrpid", New SQLParam(":offgrpid", groupID))
            If g IsNot Nothing AndAlso g.Rows.Count > 0 Then
                txtGroupName.Text = g.Rows(0)("offgrpname").ToString
                txtGroupDesc.Text = g.Rows(0)("offgrpdescript").ToString
                cboStatus.SelectedIndex = If(g.Rows(0)("offgrpstatus").ToString = "0", 1, 0)
            End If
            Dim a As DataTable = db.GetRows("select roleid from lib_ptofficeraccess where offgrpid = :offgrpid", New SQLParam(":offgrpid", groupID))
            If a IsNot Nothing Then
                For Each r As DataRow In a.Rows
                    held.Add(r("roleid").ToString)
                Next
            End If
        End If
        Dim modules As DataTable = db.GetRows("select sysid, systemname from lib_systemcontrol order by menuorder, sysid")
        Dim roles As DataTable = db.GetRows("select roleid, roleinitial, rolename, parentid, sysid from lib_ptofficerrole order by sysid, priority, roleid")
        If modules Is Nothing OrElse roles Is Nothing Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 1, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        checking = True
        trvRole.Nodes.Clear()
        Dim add As Action(Of TreeNodeCollection, DataRow) = Nothing
        add = Sub(nodes, role)
                  Dim n As New TreeNode(If(role("rolename").ToString = "", role("roleinitial").ToString, role("rolename").ToString & " (" & role("roleinitial").ToString & ")")) With {.Tag = role("roleid").ToString, .Checked = held.Contains(role("roleid").ToString)}
                  nodes.Add(n)
                  For Each child In roles.Select("parentid = " & CLng(Val(role("roleid").ToString)), "roleid")
                      add(n.Nodes, child)
                  Next
              End Sub
        For Each m As DataRow In modules.Rows
            Dim top = roles.Select("sysid = " & CLng(Val(m("sysid").ToString)) & " and (parentid is null or parentid = 0)", "roleid")
            If top.Length = 0 Then Continue For
            Dim mn As New TreeNode(m("systemname").ToString)
            For Each r In top
                add(mn.Nodes, r)
            Next
            mn.Checked = mn.Nodes.Cast(Of TreeNode).Any(Function(n) n.Checked)
            trvRole.Nodes.Add(mn)
        Next
        trvRole.ExpandAll()
        checking = False
    End Sub

    ''' <summary>Ticking a node ticks everything under it; ticking a role ticks the roles above it.</summary>
    Private Sub trvRole_AfterCheck(sender As Object, e As TreeViewEventArgs)
        If checking Then Return
        If mode = OpenMode.View_Record Then
            checking = True
            e.Node.Checked = Not e.Node.Checked
            checking = False
            Return
        End If
        checking = True
        Dim down As Action(Of TreeNode) = Nothing
        down = Sub(n)
                   For Each c As TreeNode In n.Nodes
                       c.Checked = e.Node.Checked
                       down(c)
                   Next
               End Sub
        down(e.Node)
        If e.Node.Checked Then
            Dim p = e.Node.Parent
            While p IsNot Nothing
                p.Checked = True
                p = p.Parent
            End While
        End If
        checking = False
    End Sub

    ''' <summary>The ids of the ticked roles (module nodes have no id).</summary>
    Public Function CheckedRoles() As List(Of String)
        Dim ids As New List(Of String)
        Dim walk As Action(Of TreeNodeCollection) = Nothing
        walk = Sub(nodes)
                   For Each n As TreeNode In nodes
                       If n.Checked AndAlso n.Tag IsNot Nothing Then ids.Add(CStr(n.Tag))
                       walk(n.Nodes)
                   Next
               End Sub
        walk(trvRole.Nodes)
        Return ids
    End Function

    Private Sub Save()
        Dim name As String = txtGroupName.Text.Trim
        If name = "" Then
            MessageBox.Show(getMessage("กรุณาระบุชื่อกลุ่มผู้ใช้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtGroupName.Focus()
            Return
        End If
        Dim db As New DbExecute
        Dim same As String = db.GetResult("select count(*) from lib_ptofficergroup where lower(offgrpname) = lower(:offgrpname) and offgrpstatus = '1' and offgrpid <> :offgrpid",
                                          New SQLParam(":offgrpname", name, OracleDbType.Varchar2, 255), New SQLParam(":offgrpid", If(groupID = "", "0", groupID)))
        If Val(same) > 0 Then
            MessageBox.Show(getMessage("มีชื่อกลุ่มผู้ใช้ {0} แล้ว", name), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtGroupName.Focus()
            Return
        End If
        If Not db.OpenConn Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "1") & vbCrLf & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim cmd As OracleCommand = db.Conn.CreateCommand
        Dim tran As OracleTransaction = db.Conn.BeginTransaction
        cmd.Transaction = tran
        cmd.BindByName = True
        Try
            If mode = OpenMode.New_Record Then
                cmd.CommandText = "select nvl(max(offgrpid), 0) + 1 from lib_ptofficergroup"
                groupID = cmd.ExecuteScalar.ToString
                cmd.CommandText = "insert into lib_ptofficergroup(offgrpid, offgrpname, offgrpdescript, offgrpstatus) values(:offgrpid, :offgrpname, :offgrpdescript, :offgrpstatus)"
            Else
                cmd.CommandText = "update lib_ptofficergroup set offgrpname = :offgrpname, offgrpdescript = :offgrpdescript, offgrpstatus = :offgrpstatus where offgrpid = :offgrpid"
            End If
            cmd.Parameters.Add(":offgrpid", groupID)
            cmd.Parameters.Add(":offgrpname", name)
            cmd.Parameters.Add(":offgrpdescript", txtGroupDesc.Text.Trim)
            cmd.Parameters.Add(":offgrpstatus", If(cboStatus.SelectedIndex = 1, "0", "1"))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete from lib_ptofficeraccess where offgrpid = :offgrpid"
            cmd.Parameters.Add(":offgrpid", groupID)
            cmd.ExecuteNonQuery()
            For Each roleid In CheckedRoles()
                cmd.Parameters.Clear()
                cmd.CommandText = "insert into lib_ptofficeraccess(offgrpid, roleid) values(:offgrpid, :roleid)"
                cmd.Parameters.Add(":offgrpid", groupID)
                cmd.Parameters.Add(":roleid", roleid)
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
            DialogResult = DialogResult.OK
        Catch ex As Exception
            tran.Rollback()
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", FormID, 2, "2") & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            db.CloseConn()
        End Try
    End Sub
End Class
