<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcSMTPsetting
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
        Me.components = New System.ComponentModel.Container()
        Me.lblpwd = New System.Windows.Forms.Label()
        Me.lblusername = New System.Windows.Forms.Label()
        Me.chkssl = New System.Windows.Forms.CheckBox()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.chkauthen = New System.Windows.Forms.CheckBox()
        Me.lblport = New System.Windows.Forms.Label()
        Me.lblsmtp = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.txtsmtp = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtport = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsendto = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblpwd
        '
        Me.lblpwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblpwd.AutoSize = True
        Me.lblpwd.Location = New System.Drawing.Point(3, 119)
        Me.lblpwd.Name = "lblpwd"
        Me.lblpwd.Size = New System.Drawing.Size(66, 31)
        Me.lblpwd.TabIndex = 19
        Me.lblpwd.Text = "Password"
        Me.lblpwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblusername
        '
        Me.lblusername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblusername.AutoSize = True
        Me.lblusername.Location = New System.Drawing.Point(3, 88)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(66, 31)
        Me.lblusername.TabIndex = 18
        Me.lblusername.Text = "Username"
        Me.lblusername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkssl
        '
        Me.chkssl.AutoSize = True
        Me.chkssl.Location = New System.Drawing.Point(75, 154)
        Me.chkssl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkssl.Name = "chkssl"
        Me.chkssl.Size = New System.Drawing.Size(76, 20)
        Me.chkssl.TabIndex = 5
        Me.chkssl.Text = "SSL/TLS"
        Me.chkssl.UseVisualStyleBackColor = True
        '
        'txtpwd
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtpwd, 2)
        Me.txtpwd.Location = New System.Drawing.Point(75, 123)
        Me.txtpwd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpwd.MaxLength = 20
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.Size = New System.Drawing.Size(165, 23)
        Me.txtpwd.TabIndex = 4
        Me.txtpwd.UseSystemPasswordChar = True
        '
        'chkauthen
        '
        Me.chkauthen.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkauthen, 2)
        Me.chkauthen.Location = New System.Drawing.Point(75, 64)
        Me.chkauthen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkauthen.Name = "chkauthen"
        Me.chkauthen.Size = New System.Drawing.Size(112, 20)
        Me.chkauthen.TabIndex = 2
        Me.chkauthen.Text = "Authentication "
        Me.chkauthen.UseVisualStyleBackColor = True
        '
        'lblport
        '
        Me.lblport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblport.AutoSize = True
        Me.lblport.Location = New System.Drawing.Point(3, 31)
        Me.lblport.Name = "lblport"
        Me.lblport.Size = New System.Drawing.Size(66, 29)
        Me.lblport.TabIndex = 14
        Me.lblport.Text = "Port"
        Me.lblport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsmtp
        '
        Me.lblsmtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblsmtp.AutoSize = True
        Me.lblsmtp.Location = New System.Drawing.Point(3, 0)
        Me.lblsmtp.Name = "lblsmtp"
        Me.lblsmtp.Size = New System.Drawing.Size(66, 31)
        Me.lblsmtp.TabIndex = 12
        Me.lblsmtp.Text = "SMTP"
        Me.lblsmtp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtusername
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtusername, 2)
        Me.txtusername.Location = New System.Drawing.Point(75, 92)
        Me.txtusername.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtusername.MaxLength = 100
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(165, 23)
        Me.txtusername.TabIndex = 3
        '
        'txtsmtp
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtsmtp, 2)
        Me.txtsmtp.Location = New System.Drawing.Point(75, 4)
        Me.txtsmtp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsmtp.MaxLength = 50
        Me.txtsmtp.Name = "txtsmtp"
        Me.txtsmtp.Size = New System.Drawing.Size(165, 23)
        Me.txtsmtp.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtsmtp, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblpwd, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblsmtp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblusername, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblport, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtpwd, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtusername, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkauthen, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkssl, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtport, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.btnTest, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsendto, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 4, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(306, 239)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(243, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 31)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "*"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(154, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 29)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "*"
        '
        'txtport
        '
        Me.txtport.Location = New System.Drawing.Point(75, 34)
        Me.txtport.MaxLength = 5
        Me.txtport.Name = "txtport"
        Me.txtport.Size = New System.Drawing.Size(75, 23)
        Me.txtport.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(243, 88)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 31)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "*"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(157, 210)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(75, 210)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 26)
        Me.btnTest.TabIndex = 7
        Me.btnTest.Text = "ทดสอบ"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 29)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Send to"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsendto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtsendto, 2)
        Me.txtsendto.Location = New System.Drawing.Point(75, 181)
        Me.txtsendto.Name = "txtsendto"
        Me.txtsendto.Size = New System.Drawing.Size(165, 23)
        Me.txtsendto.TabIndex = 6
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.Help32
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(262, 91)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        Me.ToolTip2.SetToolTip(Me.PictureBox2, "username@domain.com")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.Help32
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(262, 181)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        Me.ToolTip3.SetToolTip(Me.PictureBox1, "สำหรับทดสอบการส่ง")
        '
        'UcSMTPsetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UcSMTPsetting"
        Me.Size = New System.Drawing.Size(306, 239)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblpwd As System.Windows.Forms.Label
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents chkssl As System.Windows.Forms.CheckBox
    Friend WithEvents txtpwd As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtsmtp As System.Windows.Forms.TextBox
    Friend WithEvents lblsmtp As System.Windows.Forms.Label
    Friend WithEvents lblport As System.Windows.Forms.Label
    Friend WithEvents chkauthen As System.Windows.Forms.CheckBox
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtport As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtsendto As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip

End Class
