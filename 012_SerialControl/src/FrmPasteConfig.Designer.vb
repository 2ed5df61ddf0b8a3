<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPasteConfig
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
        Me.cbxExclude9xx = New System.Windows.Forms.CheckBox()
        Me.gbxCopy = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbxReplaceChar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdoChar = New System.Windows.Forms.RadioButton()
        Me.rdoAscii = New System.Windows.Forms.RadioButton()
        Me.nudReplaceAscii = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.gbxCopy.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudReplaceAscii, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.cbxExclude9xx)
        Me.pnlBackground.Controls.Add(Me.gbxCopy)
        Me.pnlBackground.Size = New System.Drawing.Size(327, 149)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(235, 20)
        Me.lblTitle.Text = "ตั้งค่าการใช้งาน Worksheet"
        '
        'cbxExclude9xx
        '
        Me.cbxExclude9xx.AutoSize = True
        Me.cbxExclude9xx.Location = New System.Drawing.Point(16, 92)
        Me.cbxExclude9xx.Name = "cbxExclude9xx"
        Me.cbxExclude9xx.Size = New System.Drawing.Size(164, 25)
        Me.cbxExclude9xx.TabIndex = 6
        Me.cbxExclude9xx.Text = "ไม่คัดลอก Tag 9xx"
        Me.cbxExclude9xx.UseVisualStyleBackColor = True
        '
        'gbxCopy
        '
        Me.gbxCopy.Controls.Add(Me.TableLayoutPanel1)
        Me.gbxCopy.Location = New System.Drawing.Point(8, 5)
        Me.gbxCopy.Name = "gbxCopy"
        Me.gbxCopy.Size = New System.Drawing.Size(312, 83)
        Me.gbxCopy.TabIndex = 0
        Me.gbxCopy.TabStop = False
        Me.gbxCopy.Text = "สัญลักษณ์ Subfield Code"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.tbxReplaceChar, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChar, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoAscii, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nudReplaceAscii, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(304, 64)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'tbxReplaceChar
        '
        Me.tbxReplaceChar.ForeColor = System.Drawing.Color.Black
        Me.tbxReplaceChar.Location = New System.Drawing.Point(115, 3)
        Me.tbxReplaceChar.MaxLength = 1
        Me.tbxReplaceChar.Name = "tbxReplaceChar"
        Me.tbxReplaceChar.Size = New System.Drawing.Size(52, 27)
        Me.tbxReplaceChar.TabIndex = 1
        Me.tbxReplaceChar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(173, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(192, 29)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "เช่น $, \ , ^ หรือ | เป็นต้น"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(173, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(196, 29)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "เช่น 29, 30 หรือ 31 เป็นต้น"
        '
        'rdoChar
        '
        Me.rdoChar.AutoSize = True
        Me.rdoChar.Checked = True
        Me.rdoChar.ForeColor = System.Drawing.Color.Black
        Me.rdoChar.Location = New System.Drawing.Point(3, 3)
        Me.rdoChar.Name = "rdoChar"
        Me.rdoChar.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.rdoChar.Size = New System.Drawing.Size(89, 26)
        Me.rdoChar.TabIndex = 0
        Me.rdoChar.TabStop = True
        Me.rdoChar.Text = "ตัวอักษร"
        Me.rdoChar.UseVisualStyleBackColor = True
        '
        'rdoAscii
        '
        Me.rdoAscii.AutoSize = True
        Me.rdoAscii.ForeColor = System.Drawing.Color.Black
        Me.rdoAscii.Location = New System.Drawing.Point(3, 35)
        Me.rdoAscii.Name = "rdoAscii"
        Me.rdoAscii.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.rdoAscii.Size = New System.Drawing.Size(106, 26)
        Me.rdoAscii.TabIndex = 2
        Me.rdoAscii.Text = "รหัส ASCII"
        Me.rdoAscii.UseVisualStyleBackColor = True
        '
        'nudReplaceAscii
        '
        Me.nudReplaceAscii.Enabled = False
        Me.nudReplaceAscii.Location = New System.Drawing.Point(115, 35)
        Me.nudReplaceAscii.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudReplaceAscii.Minimum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.nudReplaceAscii.Name = "nudReplaceAscii"
        Me.nudReplaceAscii.Size = New System.Drawing.Size(52, 27)
        Me.nudReplaceAscii.TabIndex = 7
        Me.nudReplaceAscii.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudReplaceAscii.Value = New Decimal(New Integer() {29, 0, 0, 0})
        '
        'btnOK
        '
        Me.btnOK.AutoSize = True
        Me.btnOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Location = New System.Drawing.Point(90, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 33)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = " ตกลง "
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(164, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCancel.Size = New System.Drawing.Size(68, 33)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOK, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 108)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(323, 39)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'FrmPasteConfig
        '
        Me.AcceptButton = Me.btnOK
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(331, 173)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPasteConfig"
        Me.ShowVersion = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่าการใช้งาน Worksheet"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.gbxCopy.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nudReplaceAscii, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbxCopy As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAscii As System.Windows.Forms.RadioButton
    Friend WithEvents rdoChar As System.Windows.Forms.RadioButton
    Friend WithEvents tbxReplaceChar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxExclude9xx As System.Windows.Forms.CheckBox
    Friend WithEvents nudReplaceAscii As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
