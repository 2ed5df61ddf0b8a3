<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddConn
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.rdbHost = New System.Windows.Forms.RadioButton()
        Me.rdbIP = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.txtDB = New System.Windows.Forms.TextBox()
        Me.txtIP = New BelsaVik.IPAddressControl()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.txtIP)
        Me.pnlBackground.Controls.Add(Me.txtHost)
        Me.pnlBackground.Controls.Add(Me.txtDB)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.btnSuccess)
        Me.pnlBackground.Controls.Add(Me.rdbHost)
        Me.pnlBackground.Controls.Add(Me.rdbIP)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Size = New System.Drawing.Size(238, 129)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(129, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 28)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSuccess
        '
        Me.btnSuccess.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSuccess.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSuccess.Location = New System.Drawing.Point(49, 96)
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.Size = New System.Drawing.Size(72, 28)
        Me.btnSuccess.TabIndex = 13
        Me.btnSuccess.Text = "ตกลง"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'rdbHost
        '
        Me.rdbHost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbHost.Location = New System.Drawing.Point(8, 68)
        Me.rdbHost.Name = "rdbHost"
        Me.rdbHost.Size = New System.Drawing.Size(88, 24)
        Me.rdbHost.TabIndex = 10
        Me.rdbHost.Text = "ชื่อ Host"
        Me.rdbHost.UseVisualStyleBackColor = True
        '
        'rdbIP
        '
        Me.rdbIP.Checked = True
        Me.rdbIP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbIP.Location = New System.Drawing.Point(8, 36)
        Me.rdbIP.Name = "rdbIP"
        Me.rdbIP.Size = New System.Drawing.Size(88, 24)
        Me.rdbIP.TabIndex = 9
        Me.rdbIP.TabStop = True
        Me.rdbIP.Text = "IP Address"
        Me.rdbIP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ชื่อฐานข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHost
        '
        Me.txtHost.Enabled = False
        Me.txtHost.Location = New System.Drawing.Point(96, 68)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(136, 23)
        Me.txtHost.TabIndex = 16
        '
        'txtDB
        '
        Me.txtDB.Location = New System.Drawing.Point(96, 4)
        Me.txtDB.Name = "txtDB"
        Me.txtDB.Size = New System.Drawing.Size(136, 23)
        Me.txtDB.TabIndex = 15
        '
        'txtIP
        '
        Me.txtIP.AllowInternalTab = False
        Me.txtIP.AutoHeight = True
        Me.txtIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIP.Location = New System.Drawing.Point(96, 36)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.ReadOnly = False
        Me.txtIP.Size = New System.Drawing.Size(136, 23)
        Me.txtIP.TabIndex = 17
        Me.txtIP.Text = "..."
        '
        'FrmAddConn
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(242, 153)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddConn"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่าการเชื่อมต่อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents rdbHost As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIP As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtDB As System.Windows.Forms.TextBox
    Friend WithEvents txtIP As BelsaVik.IPAddressControl
End Class
