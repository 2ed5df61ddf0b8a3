<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmRegistClient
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
        Me.rbtnotuse = New System.Windows.Forms.RadioButton()
        Me.rbtuse = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtmacAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIP = New BelsaVik.IPAddressControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboZone = New System.Windows.Forms.ComboBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Size = New System.Drawing.Size(454, 191)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(362, 20)
        Me.lblTitle.Text = "ลงทะเบียนเครื่องลูกข่าย"
        '
        'rbtnotuse
        '
        Me.rbtnotuse.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbtnotuse.AutoSize = True
        Me.rbtnotuse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnotuse.Location = New System.Drawing.Point(227, 136)
        Me.rbtnotuse.Name = "rbtnotuse"
        Me.rbtnotuse.Size = New System.Drawing.Size(57, 20)
        Me.rbtnotuse.TabIndex = 20
        Me.rbtnotuse.Tag = "0"
        Me.rbtnotuse.Text = "Close"
        Me.rbtnotuse.UseVisualStyleBackColor = True
        '
        'rbtuse
        '
        Me.rbtuse.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rbtuse.AutoSize = True
        Me.rbtuse.Checked = True
        Me.rbtuse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtuse.Location = New System.Drawing.Point(165, 136)
        Me.rbtuse.Name = "rbtuse"
        Me.rbtuse.Size = New System.Drawing.Size(56, 20)
        Me.rbtuse.TabIndex = 19
        Me.rbtuse.TabStop = True
        Me.rbtuse.Tag = "1"
        Me.rbtuse.Text = "Open"
        Me.rbtuse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(227, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Mac Address"
        '
        'cboLocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboLocation, 3)
        Me.cboLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(92, 64)
        Me.cboLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(355, 24)
        Me.cboLocation.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "IP Address"
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(183, 166)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtmacAddress
        '
        Me.txtmacAddress.Location = New System.Drawing.Point(314, 4)
        Me.txtmacAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtmacAddress.Name = "txtmacAddress"
        Me.txtmacAddress.ReadOnly = True
        Me.txtmacAddress.Size = New System.Drawing.Size(133, 23)
        Me.txtmacAddress.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Location"
        '
        'txtIP
        '
        Me.txtIP.AllowInternalTab = False
        Me.txtIP.AutoHeight = True
        Me.txtIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIP.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtIP.Location = New System.Drawing.Point(92, 3)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.ReadOnly = True
        Me.txtIP.Size = New System.Drawing.Size(129, 23)
        Me.txtIP.TabIndex = 21
        Me.txtIP.Text = "..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtnotuse, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtuse, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtIP, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboLocation, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmacAddress, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboZone, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(450, 159)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'txtName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtName, 2)
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtName.Location = New System.Drawing.Point(92, 34)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(216, 23)
        Me.txtName.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(3, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Regist. name"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label5, 4)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(40, 128)
        Me.Label5.Margin = New System.Windows.Forms.Padding(40, 4, 40, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(370, 1)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = " "
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Zone"
        '
        'cboZone
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboZone, 3)
        Me.cboZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZone.FormattingEnabled = True
        Me.cboZone.Location = New System.Drawing.Point(92, 96)
        Me.cboZone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Size = New System.Drawing.Size(355, 24)
        Me.cboZone.TabIndex = 23
        '
        'FrmRegistClient
        '
        Me.AllowResize = False
        Me.ClientSize = New System.Drawing.Size(458, 215)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegistClient"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ลงทะเบียนเครื่องลูกข่าย"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbtnotuse As System.Windows.Forms.RadioButton
    Friend WithEvents rbtuse As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtmacAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIP As BelsaVik.IPAddressControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboZone As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As TextBox
    Friend WithEvents Label6 As Label
End Class
