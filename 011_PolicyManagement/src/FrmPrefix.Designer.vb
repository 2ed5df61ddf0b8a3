<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrefix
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
        Me.pnlPrefix = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPrefixTH = New System.Windows.Forms.Label()
        Me.lblPrefixEng = New System.Windows.Forms.Label()
        Me.lblAbbTH = New System.Windows.Forms.Label()
        Me.txtPrefixTH = New System.Windows.Forms.TextBox()
        Me.txtPrefixEng = New System.Windows.Forms.TextBox()
        Me.txtAbbTH = New System.Windows.Forms.TextBox()
        Me.txtAbbEng = New System.Windows.Forms.TextBox()
        Me.lblAbbEng = New System.Windows.Forms.Label()
        Me.btnPrefixSave = New System.Windows.Forms.Button()
        Me.btnPrefixClose = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlPrefix.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlPrefix)
        Me.pnlBackground.Size = New System.Drawing.Size(500, 158)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(259, 20)
        Me.lblTitle.Text = "คำนำหน้าชื่อ"
        '
        'pnlPrefix
        '
        Me.pnlPrefix.Controls.Add(Me.TableLayoutPanel5)
        Me.pnlPrefix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrefix.Location = New System.Drawing.Point(2, 2)
        Me.pnlPrefix.Name = "pnlPrefix"
        Me.pnlPrefix.Size = New System.Drawing.Size(496, 154)
        Me.pnlPrefix.TabIndex = 3
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.lblPrefixTH, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblPrefixEng, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblAbbTH, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPrefixTH, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPrefixEng, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtAbbTH, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtAbbEng, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.lblAbbEng, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPrefixSave, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPrefixClose, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label15, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 6
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(496, 154)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'lblPrefixTH
        '
        Me.lblPrefixTH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrefixTH.AutoSize = True
        Me.lblPrefixTH.Location = New System.Drawing.Point(3, 0)
        Me.lblPrefixTH.Name = "lblPrefixTH"
        Me.lblPrefixTH.Size = New System.Drawing.Size(127, 29)
        Me.lblPrefixTH.TabIndex = 0
        Me.lblPrefixTH.Text = "ตำนำหน้าชื่อ (ไทย)"
        Me.lblPrefixTH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPrefixEng
        '
        Me.lblPrefixEng.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrefixEng.AutoSize = True
        Me.lblPrefixEng.Location = New System.Drawing.Point(3, 29)
        Me.lblPrefixEng.Name = "lblPrefixEng"
        Me.lblPrefixEng.Size = New System.Drawing.Size(127, 29)
        Me.lblPrefixEng.TabIndex = 1
        Me.lblPrefixEng.Text = "คำนำหน้าชื่อ (อังกฤษ)"
        Me.lblPrefixEng.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAbbTH
        '
        Me.lblAbbTH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbbTH.AutoSize = True
        Me.lblAbbTH.Location = New System.Drawing.Point(3, 58)
        Me.lblAbbTH.Name = "lblAbbTH"
        Me.lblAbbTH.Size = New System.Drawing.Size(127, 29)
        Me.lblAbbTH.TabIndex = 2
        Me.lblAbbTH.Text = "คำย่อ (ไทย)"
        Me.lblAbbTH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrefixTH
        '
        Me.txtPrefixTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtPrefixTH, 2)
        Me.txtPrefixTH.Location = New System.Drawing.Point(136, 3)
        Me.txtPrefixTH.MaxLength = 200
        Me.txtPrefixTH.Name = "txtPrefixTH"
        Me.txtPrefixTH.ReadOnly = True
        Me.txtPrefixTH.Size = New System.Drawing.Size(314, 23)
        Me.txtPrefixTH.TabIndex = 1
        '
        'txtPrefixEng
        '
        Me.txtPrefixEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtPrefixEng, 2)
        Me.txtPrefixEng.Location = New System.Drawing.Point(136, 32)
        Me.txtPrefixEng.MaxLength = 200
        Me.txtPrefixEng.Name = "txtPrefixEng"
        Me.txtPrefixEng.ReadOnly = True
        Me.txtPrefixEng.Size = New System.Drawing.Size(314, 23)
        Me.txtPrefixEng.TabIndex = 2
        '
        'txtAbbTH
        '
        Me.txtAbbTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtAbbTH, 2)
        Me.txtAbbTH.Location = New System.Drawing.Point(136, 61)
        Me.txtAbbTH.MaxLength = 20
        Me.txtAbbTH.Name = "txtAbbTH"
        Me.txtAbbTH.ReadOnly = True
        Me.txtAbbTH.Size = New System.Drawing.Size(314, 23)
        Me.txtAbbTH.TabIndex = 3
        '
        'txtAbbEng
        '
        Me.txtAbbEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtAbbEng, 2)
        Me.txtAbbEng.Location = New System.Drawing.Point(136, 90)
        Me.txtAbbEng.MaxLength = 20
        Me.txtAbbEng.Name = "txtAbbEng"
        Me.txtAbbEng.ReadOnly = True
        Me.txtAbbEng.Size = New System.Drawing.Size(314, 23)
        Me.txtAbbEng.TabIndex = 4
        '
        'lblAbbEng
        '
        Me.lblAbbEng.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbbEng.AutoSize = True
        Me.lblAbbEng.Location = New System.Drawing.Point(3, 87)
        Me.lblAbbEng.Name = "lblAbbEng"
        Me.lblAbbEng.Size = New System.Drawing.Size(127, 29)
        Me.lblAbbEng.TabIndex = 11
        Me.lblAbbEng.Text = "คำย่อ (อังกฤษ)"
        Me.lblAbbEng.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrefixSave
        '
        Me.btnPrefixSave.Location = New System.Drawing.Point(136, 119)
        Me.btnPrefixSave.Name = "btnPrefixSave"
        Me.btnPrefixSave.Size = New System.Drawing.Size(75, 28)
        Me.btnPrefixSave.TabIndex = 5
        Me.btnPrefixSave.Text = "บันทึก"
        Me.btnPrefixSave.UseVisualStyleBackColor = True
        '
        'btnPrefixClose
        '
        Me.btnPrefixClose.Location = New System.Drawing.Point(217, 119)
        Me.btnPrefixClose.Name = "btnPrefixClose"
        Me.btnPrefixClose.Size = New System.Drawing.Size(75, 28)
        Me.btnPrefixClose.TabIndex = 6
        Me.btnPrefixClose.Text = "ยกเลิก"
        Me.btnPrefixClose.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(456, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 16)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(456, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "*"
        '
        'FrmPrefix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 182)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.MinimumSize = New System.Drawing.Size(520, 221)
        Me.Name = "FrmPrefix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "คำนำหน้าชื่อ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlPrefix.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPrefix As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPrefixTH As System.Windows.Forms.Label
    Friend WithEvents lblPrefixEng As System.Windows.Forms.Label
    Friend WithEvents lblAbbTH As System.Windows.Forms.Label
    Friend WithEvents txtPrefixTH As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefixEng As System.Windows.Forms.TextBox
    Friend WithEvents txtAbbTH As System.Windows.Forms.TextBox
    Friend WithEvents txtAbbEng As System.Windows.Forms.TextBox
    Friend WithEvents lblAbbEng As System.Windows.Forms.Label
    Friend WithEvents btnPrefixSave As System.Windows.Forms.Button
    Friend WithEvents btnPrefixClose As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
