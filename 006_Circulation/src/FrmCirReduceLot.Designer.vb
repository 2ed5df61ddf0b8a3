<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirReduceLot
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.colrfineFinID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineCirID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colremaining = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colreduce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineItemFine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrfineTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFine = New System.Windows.Forms.DataGridView()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvFine)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(675, 384)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(434, 20)
        Me.lblTitle.Text = "ลดหย่อนค่าปรับ"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.txtnote)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(2, 264)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(671, 118)
        Me.Panel1.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "โปรดระบุสาเหตุการลดหย่อน"
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(585, 81)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 32)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "ยกเลิก"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(500, 81)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 32)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "บันทึก"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(14, 21)
        Me.txtnote.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtnote.MaxLength = 200
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(650, 54)
        Me.txtnote.TabIndex = 0
        '
        'colrfineFinID
        '
        Me.colrfineFinID.HeaderText = "FinID"
        Me.colrfineFinID.Name = "colrfineFinID"
        Me.colrfineFinID.Visible = False
        '
        'colrfineCirID
        '
        Me.colrfineCirID.HeaderText = "CirID"
        Me.colrfineCirID.Name = "colrfineCirID"
        Me.colrfineCirID.Visible = False
        '
        'colnote
        '
        Me.colnote.HeaderText = ""
        Me.colnote.Name = "colnote"
        '
        'Colremaining
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colremaining.DefaultCellStyle = DataGridViewCellStyle11
        Me.Colremaining.HeaderText = "คงเหลือ"
        Me.Colremaining.Name = "Colremaining"
        Me.Colremaining.ReadOnly = True
        Me.Colremaining.Width = 80
        '
        'Colreduce
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colreduce.DefaultCellStyle = DataGridViewCellStyle2
        Me.Colreduce.HeaderText = "จำนวนเงินที่ลดหย่อน"
        Me.Colreduce.Name = "Colreduce"
        Me.Colreduce.Width = 80
        '
        'colrfineItemFine
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colrfineItemFine.DefaultCellStyle = DataGridViewCellStyle3
        Me.colrfineItemFine.HeaderText = "ค่าปรับ"
        Me.colrfineItemFine.Name = "colrfineItemFine"
        Me.colrfineItemFine.ReadOnly = True
        Me.colrfineItemFine.Width = 80
        '
        'colrfineTitle
        '
        Me.colrfineTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colrfineTitle.HeaderText = "ชื่อเรื่อง"
        Me.colrfineTitle.Name = "colrfineTitle"
        Me.colrfineTitle.ReadOnly = True
        '
        'ColBarcode
        '
        Me.ColBarcode.HeaderText = "บาร์โค้ด"
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.ReadOnly = True
        Me.ColBarcode.Width = 150
        '
        'dgvFine
        '
        Me.dgvFine.AllowUserToAddRows = False
        Me.dgvFine.AllowUserToDeleteRows = False
        Me.dgvFine.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvFine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFine.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBarcode, Me.colrfineTitle, Me.colrfineItemFine, Me.Colreduce, Me.Colremaining, Me.colnote, Me.colrfineCirID, Me.colrfineFinID})
        Me.dgvFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFine.Location = New System.Drawing.Point(2, 2)
        Me.dgvFine.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dgvFine.MultiSelect = False
        Me.dgvFine.Name = "dgvFine"
        Me.dgvFine.RowHeadersVisible = False
        Me.dgvFine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFine.Size = New System.Drawing.Size(671, 262)
        Me.dgvFine.TabIndex = 6
        '
        'FrmCirReduceLot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 408)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmCirReduceLot"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ลดหย่อนค่าปรับ"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvFine As System.Windows.Forms.DataGridView
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrfineTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrfineItemFine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colreduce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colremaining As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrfineCirID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrfineFinID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
