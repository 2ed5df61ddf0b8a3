<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddbindVendor
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddbindVendor))
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblDesTel = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtCode = New System.Windows.Forms.TextBox
        Me.lblPostcode = New System.Windows.Forms.Label
        Me.TxtVdmail = New System.Windows.Forms.TextBox
        Me.lblMail = New System.Windows.Forms.Label
        Me.TxtCon = New System.Windows.Forms.TextBox
        Me.lblContname = New System.Windows.Forms.Label
        Me.TxtVdFax = New System.Windows.Forms.TextBox
        Me.lblFax = New System.Windows.Forms.Label
        Me.TxtVdTel = New System.Windows.Forms.TextBox
        Me.lblTelno = New System.Windows.Forms.Label
        Me.lblProv = New System.Windows.Forms.Label
        Me.CBAdd3 = New System.Windows.Forms.ComboBox
        Me.TxtAdd1 = New System.Windows.Forms.TextBox
        Me.lblAddr = New System.Windows.Forms.Label
        Me.LblVdname = New System.Windows.Forms.Label
        Me.TxtVdName = New System.Windows.Forms.TextBox
        Me.btnCancle = New System.Windows.Forms.Button
        Me.btnSuccess = New System.Windows.Forms.Button
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Label6)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnSuccess)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblDesTel)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtCode)
        Me.GroupBox1.Controls.Add(Me.lblPostcode)
        Me.GroupBox1.Controls.Add(Me.TxtVdmail)
        Me.GroupBox1.Controls.Add(Me.lblMail)
        Me.GroupBox1.Controls.Add(Me.TxtCon)
        Me.GroupBox1.Controls.Add(Me.lblContname)
        Me.GroupBox1.Controls.Add(Me.TxtVdFax)
        Me.GroupBox1.Controls.Add(Me.lblFax)
        Me.GroupBox1.Controls.Add(Me.TxtVdTel)
        Me.GroupBox1.Controls.Add(Me.lblTelno)
        Me.GroupBox1.Controls.Add(Me.lblProv)
        Me.GroupBox1.Controls.Add(Me.CBAdd3)
        Me.GroupBox1.Controls.Add(Me.TxtAdd1)
        Me.GroupBox1.Controls.Add(Me.lblAddr)
        Me.GroupBox1.Controls.Add(Me.LblVdname)
        Me.GroupBox1.Controls.Add(Me.TxtVdName)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblDesTel
        '
        resources.ApplyResources(Me.lblDesTel, "lblDesTel")
        Me.lblDesTel.BackColor = System.Drawing.Color.Transparent
        Me.lblDesTel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesTel.Name = "lblDesTel"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Name = "Label13"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Name = "Label7"
        '
        'TxtCode
        '
        resources.ApplyResources(Me.TxtCode, "TxtCode")
        Me.TxtCode.Name = "TxtCode"
        '
        'lblPostcode
        '
        resources.ApplyResources(Me.lblPostcode, "lblPostcode")
        Me.lblPostcode.BackColor = System.Drawing.Color.Transparent
        Me.lblPostcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostcode.Name = "lblPostcode"
        '
        'TxtVdmail
        '
        resources.ApplyResources(Me.TxtVdmail, "TxtVdmail")
        Me.TxtVdmail.Name = "TxtVdmail"
        '
        'lblMail
        '
        resources.ApplyResources(Me.lblMail, "lblMail")
        Me.lblMail.BackColor = System.Drawing.Color.Transparent
        Me.lblMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMail.Name = "lblMail"
        '
        'TxtCon
        '
        resources.ApplyResources(Me.TxtCon, "TxtCon")
        Me.TxtCon.Name = "TxtCon"
        '
        'lblContname
        '
        resources.ApplyResources(Me.lblContname, "lblContname")
        Me.lblContname.BackColor = System.Drawing.Color.Transparent
        Me.lblContname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContname.Name = "lblContname"
        '
        'TxtVdFax
        '
        resources.ApplyResources(Me.TxtVdFax, "TxtVdFax")
        Me.TxtVdFax.Name = "TxtVdFax"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFax.Name = "lblFax"
        '
        'TxtVdTel
        '
        resources.ApplyResources(Me.TxtVdTel, "TxtVdTel")
        Me.TxtVdTel.Name = "TxtVdTel"
        '
        'lblTelno
        '
        resources.ApplyResources(Me.lblTelno, "lblTelno")
        Me.lblTelno.BackColor = System.Drawing.Color.Transparent
        Me.lblTelno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTelno.Name = "lblTelno"
        '
        'lblProv
        '
        resources.ApplyResources(Me.lblProv, "lblProv")
        Me.lblProv.BackColor = System.Drawing.Color.Transparent
        Me.lblProv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProv.Name = "lblProv"
        '
        'CBAdd3
        '
        resources.ApplyResources(Me.CBAdd3, "CBAdd3")
        Me.CBAdd3.FormattingEnabled = True
        Me.CBAdd3.Name = "CBAdd3"
        '
        'TxtAdd1
        '
        resources.ApplyResources(Me.TxtAdd1, "TxtAdd1")
        Me.TxtAdd1.Name = "TxtAdd1"
        '
        'lblAddr
        '
        resources.ApplyResources(Me.lblAddr, "lblAddr")
        Me.lblAddr.BackColor = System.Drawing.Color.Transparent
        Me.lblAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddr.Name = "lblAddr"
        '
        'LblVdname
        '
        resources.ApplyResources(Me.LblVdname, "LblVdname")
        Me.LblVdname.BackColor = System.Drawing.Color.Transparent
        Me.LblVdname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblVdname.Name = "LblVdname"
        '
        'TxtVdName
        '
        Me.TxtVdName.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtVdName, "TxtVdName")
        Me.TxtVdName.Name = "TxtVdName"
        '
        'btnCancle
        '
        Me.btnCancle.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancle.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancle, "btnCancle")
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.UseVisualStyleBackColor = False
        '
        'btnSuccess
        '
        Me.btnSuccess.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = False
        '
        'FrmAddbindVendor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmAddbindVendor"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDesTel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostcode As System.Windows.Forms.Label
    Friend WithEvents TxtVdmail As System.Windows.Forms.TextBox
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents TxtCon As System.Windows.Forms.TextBox
    Friend WithEvents lblContname As System.Windows.Forms.Label
    Friend WithEvents TxtVdFax As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents TxtVdTel As System.Windows.Forms.TextBox
    Friend WithEvents lblTelno As System.Windows.Forms.Label
    Friend WithEvents lblProv As System.Windows.Forms.Label
    Friend WithEvents CBAdd3 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents LblVdname As System.Windows.Forms.Label
    Friend WithEvents TxtVdName As System.Windows.Forms.TextBox
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
End Class
