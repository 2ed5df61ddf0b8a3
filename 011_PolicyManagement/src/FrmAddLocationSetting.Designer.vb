<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddLocationSetting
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkLocation = New System.Windows.Forms.CheckBox()
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtLocationname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtLostDay = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblmailBody = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbA4 = New System.Windows.Forms.RadioButton()
        Me.rbtSlip = New System.Windows.Forms.RadioButton()
        Me.rbNotPrint = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtuseselfcheck = New System.Windows.Forms.RadioButton()
        Me.rbtnotuseselfcheck = New System.Windows.Forms.RadioButton()
        Me.pnlBackground.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlEdit)
        Me.pnlBackground.Size = New System.Drawing.Size(485, 325)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(244, 20)
        Me.lblTitle.Text = "ตั้งค่าเบื้องต้น"
        '
        'pnlEdit
        '
        Me.pnlEdit.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEdit.Location = New System.Drawing.Point(2, 2)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(481, 321)
        Me.pnlEdit.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLocationname, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLostDay, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblmailBody, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 1, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(481, 321)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel4
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel4, 4)
        Me.Panel4.Controls.Add(Me.chkLocation)
        Me.Panel4.Controls.Add(Me.dgvLocation)
        Me.Panel4.Location = New System.Drawing.Point(162, 32)
        Me.Panel4.Name = "Panel4"
        Me.TableLayoutPanel2.SetRowSpan(Me.Panel4, 2)
        Me.Panel4.Size = New System.Drawing.Size(303, 158)
        Me.Panel4.TabIndex = 9
        '
        'chkLocation
        '
        Me.chkLocation.AutoSize = True
        Me.chkLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkLocation.Location = New System.Drawing.Point(5, 5)
        Me.chkLocation.Name = "chkLocation"
        Me.chkLocation.Size = New System.Drawing.Size(15, 14)
        Me.chkLocation.TabIndex = 24
        Me.chkLocation.UseVisualStyleBackColor = True
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToDeleteRows = False
        Me.dgvLocation.AllowUserToResizeColumns = False
        Me.dgvLocation.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLocation.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn2, Me.collocationid})
        Me.dgvLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLocation.Location = New System.Drawing.Point(0, 0)
        Me.dgvLocation.Name = "dgvLocation"
        Me.dgvLocation.RowHeadersVisible = False
        Me.dgvLocation.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLocation.Size = New System.Drawing.Size(303, 158)
        Me.dgvLocation.TabIndex = 23
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = ""
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Width = 20
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "สาขา"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'collocationid
        '
        Me.collocationid.HeaderText = "LOCATIONID"
        Me.collocationid.Name = "collocationid"
        Me.collocationid.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 49)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "รับคืนทรัพยากรของสาขา"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(3, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(199, 29)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "จำนวนวันที่ต้องมาติดต่อหลังแจ้งหาย"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(162, 289)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtLocationname
        '
        Me.txtLocationname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtLocationname, 4)
        Me.txtLocationname.Location = New System.Drawing.Point(162, 3)
        Me.txtLocationname.MaxLength = 500
        Me.txtLocationname.Name = "txtLocationname"
        Me.txtLocationname.ReadOnly = True
        Me.txtLocationname.Size = New System.Drawing.Size(303, 23)
        Me.txtLocationname.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 29)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "สาขา"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnCancel, 2)
        Me.btnCancel.Location = New System.Drawing.Point(243, 289)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtLostDay
        '
        Me.txtLostDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLostDay.Location = New System.Drawing.Point(243, 196)
        Me.txtLostDay.MaxLength = 2
        Me.txtLostDay.Name = "txtLostDay"
        Me.txtLostDay.Size = New System.Drawing.Size(90, 23)
        Me.txtLostDay.TabIndex = 1
        Me.txtLostDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(339, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 29)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "วัน"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmailBody
        '
        Me.lblmailBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmailBody.AutoSize = True
        Me.lblmailBody.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblmailBody.Location = New System.Drawing.Point(3, 222)
        Me.lblmailBody.Name = "lblmailBody"
        Me.lblmailBody.Size = New System.Drawing.Size(153, 32)
        Me.lblmailBody.TabIndex = 18
        Me.lblmailBody.Text = "รูปแบบการพิมพ์"
        Me.lblmailBody.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbA4)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbtSlip)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbNotPrint)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(162, 225)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(197, 26)
        Me.FlowLayoutPanel1.TabIndex = 10
        '
        'rbA4
        '
        Me.rbA4.AutoSize = True
        Me.rbA4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbA4.Location = New System.Drawing.Point(3, 3)
        Me.rbA4.Name = "rbA4"
        Me.rbA4.Size = New System.Drawing.Size(41, 20)
        Me.rbA4.TabIndex = 0
        Me.rbA4.TabStop = True
        Me.rbA4.Text = "A4"
        Me.rbA4.UseVisualStyleBackColor = True
        '
        'rbtSlip
        '
        Me.rbtSlip.AutoSize = True
        Me.rbtSlip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtSlip.Location = New System.Drawing.Point(50, 3)
        Me.rbtSlip.Name = "rbtSlip"
        Me.rbtSlip.Size = New System.Drawing.Size(58, 20)
        Me.rbtSlip.TabIndex = 1
        Me.rbtSlip.TabStop = True
        Me.rbtSlip.Text = "สลิปต์"
        Me.rbtSlip.UseVisualStyleBackColor = True
        '
        'rbNotPrint
        '
        Me.rbNotPrint.AutoSize = True
        Me.rbNotPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbNotPrint.Location = New System.Drawing.Point(114, 3)
        Me.rbNotPrint.Name = "rbNotPrint"
        Me.rbNotPrint.Size = New System.Drawing.Size(67, 20)
        Me.rbNotPrint.TabIndex = 2
        Me.rbNotPrint.TabStop = True
        Me.rbNotPrint.Text = "ไม่พิมพ์"
        Me.rbNotPrint.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 254)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 32)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Self-Check"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.rbtuseselfcheck)
        Me.FlowLayoutPanel2.Controls.Add(Me.rbtnotuseselfcheck)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(162, 257)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(197, 26)
        Me.FlowLayoutPanel2.TabIndex = 25
        '
        'rbtuseselfcheck
        '
        Me.rbtuseselfcheck.AutoSize = True
        Me.rbtuseselfcheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtuseselfcheck.Location = New System.Drawing.Point(3, 3)
        Me.rbtuseselfcheck.Name = "rbtuseselfcheck"
        Me.rbtuseselfcheck.Size = New System.Drawing.Size(60, 20)
        Me.rbtuseselfcheck.TabIndex = 0
        Me.rbtuseselfcheck.Text = "ใช้งาน"
        Me.rbtuseselfcheck.UseVisualStyleBackColor = True
        '
        'rbtnotuseselfcheck
        '
        Me.rbtnotuseselfcheck.AutoSize = True
        Me.rbtnotuseselfcheck.Checked = True
        Me.rbtnotuseselfcheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnotuseselfcheck.Location = New System.Drawing.Point(69, 3)
        Me.rbtnotuseselfcheck.Name = "rbtnotuseselfcheck"
        Me.rbtnotuseselfcheck.Size = New System.Drawing.Size(75, 20)
        Me.rbtnotuseselfcheck.TabIndex = 1
        Me.rbtnotuseselfcheck.TabStop = True
        Me.rbtnotuseselfcheck.Text = "ไม่ใช้งาน"
        Me.rbtnotuseselfcheck.UseVisualStyleBackColor = True
        '
        'FrmAddLocationSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(489, 349)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmAddLocationSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าเบื้องต้น"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlEdit.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLostDay As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblmailBody As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rbA4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSlip As System.Windows.Forms.RadioButton
    Friend WithEvents rbNotPrint As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtLocationname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rbtuseselfcheck As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnotuseselfcheck As System.Windows.Forms.RadioButton
End Class
