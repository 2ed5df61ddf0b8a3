<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UscViewPatron
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UscViewPatron))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtPatronCode = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtStartDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTel = New System.Windows.Forms.TextBox
        Me.btnOpenPTMember = New System.Windows.Forms.Button
        Me.txtExpiredate = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtaddr = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPTType = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPriority = New System.Windows.Forms.TextBox
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtUserMark = New System.Windows.Forms.TextBox
        Me.txtLockstatus = New System.Windows.Forms.TextBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtName, 4)
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        '
        'txtPatronCode
        '
        Me.txtPatronCode.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPatronCode, 2)
        resources.ApplyResources(Me.txtPatronCode, "txtPatronCode")
        Me.txtPatronCode.ForeColor = System.Drawing.Color.Black
        Me.txtPatronCode.Name = "txtPatronCode"
        Me.txtPatronCode.ReadOnly = True
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUsername, 4)
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        '
        'txtStartDate
        '
        Me.txtStartDate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtStartDate, "txtStartDate")
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtTel, 4)
        resources.ApplyResources(Me.txtTel, "txtTel")
        Me.txtTel.Name = "txtTel"
        Me.txtTel.ReadOnly = True
        '
        'btnOpenPTMember
        '
        resources.ApplyResources(Me.btnOpenPTMember, "btnOpenPTMember")
        Me.btnOpenPTMember.Name = "btnOpenPTMember"
        Me.btnOpenPTMember.UseVisualStyleBackColor = True
        '
        'txtExpiredate
        '
        Me.txtExpiredate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtExpiredate, "txtExpiredate")
        Me.txtExpiredate.Name = "txtExpiredate"
        Me.txtExpiredate.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtaddr
        '
        Me.txtaddr.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtaddr, 4)
        resources.ApplyResources(Me.txtaddr, "txtaddr")
        Me.txtaddr.Name = "txtaddr"
        Me.txtaddr.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtPTType
        '
        Me.txtPTType.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPTType, 4)
        resources.ApplyResources(Me.txtPTType, "txtPTType")
        Me.txtPTType.Name = "txtPTType"
        Me.txtPTType.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtPriority
        '
        Me.txtPriority.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtPriority, "txtPriority")
        Me.txtPriority.Name = "txtPriority"
        '
        'txtemail
        '
        Me.txtemail.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtemail, 4)
        resources.ApplyResources(Me.txtemail, "txtemail")
        Me.txtemail.Name = "txtemail"
        Me.txtemail.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtStatus, "txtStatus")
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtUserMark
        '
        Me.txtUserMark.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUserMark, 4)
        resources.ApplyResources(Me.txtUserMark, "txtUserMark")
        Me.txtUserMark.Name = "txtUserMark"
        Me.txtUserMark.ReadOnly = True
        '
        'txtLockstatus
        '
        Me.txtLockstatus.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtLockstatus, "txtLockstatus")
        Me.txtLockstatus.Name = "txtLockstatus"
        Me.txtLockstatus.ReadOnly = True
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLocation, 4)
        resources.ApplyResources(Me.txtLocation, "txtLocation")
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtPatronCode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtemail, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUserMark, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStatus, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtaddr, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLocation, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPTType, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStartDate, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTel, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLockstatus, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExpiredate, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUsername, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOpenPTMember, 3, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPriority, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'UscViewPatron
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "UscViewPatron"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtPatronCode As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenPTMember As System.Windows.Forms.Button
    Friend WithEvents txtExpiredate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtaddr As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPTType As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPriority As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtUserMark As System.Windows.Forms.TextBox
    Friend WithEvents txtLockstatus As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
