<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMarcfieldSelect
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkMerge = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.dgvSubfield = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTagID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(386, 427)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(278, 20)
        Me.lblTitle.Text = "กำหนดเขตข้อมูล"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkMerge)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.dgvSubfield)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(382, 423)
        Me.Panel1.TabIndex = 0
        '
        'chkMerge
        '
        Me.chkMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMerge.AutoSize = True
        Me.chkMerge.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMerge.Location = New System.Drawing.Point(8, 392)
        Me.chkMerge.Name = "chkMerge"
        Me.chkMerge.Size = New System.Drawing.Size(63, 20)
        Me.chkMerge.TabIndex = 10
        Me.chkMerge.Text = "Merge"
        Me.chkMerge.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(187, 387)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnCancel.Size = New System.Drawing.Size(54, 28)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.AutoSize = True
        Me.btnOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(123, 387)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnOK.Size = New System.Drawing.Size(54, 28)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvSubfield
        '
        Me.dgvSubfield.AccessibleName = ""
        Me.dgvSubfield.AllowUserToAddRows = False
        Me.dgvSubfield.AllowUserToDeleteRows = False
        Me.dgvSubfield.AllowUserToResizeColumns = False
        Me.dgvSubfield.AllowUserToResizeRows = False
        Me.dgvSubfield.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColSubfield, Me.ColValue})
        Me.dgvSubfield.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvSubfield.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubfield.GridColor = System.Drawing.SystemColors.Window
        Me.dgvSubfield.Location = New System.Drawing.Point(0, 41)
        Me.dgvSubfield.MultiSelect = False
        Me.dgvSubfield.Name = "dgvSubfield"
        Me.dgvSubfield.ReadOnly = True
        Me.dgvSubfield.RowHeadersVisible = False
        Me.dgvSubfield.Size = New System.Drawing.Size(382, 340)
        Me.dgvSubfield.TabIndex = 6
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        Me.ColChk.HeaderText = ""
        Me.ColChk.Name = "ColChk"
        Me.ColChk.ReadOnly = True
        Me.ColChk.TrueValue = "True"
        Me.ColChk.Width = 30
        '
        'ColSubfield
        '
        Me.ColSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSubfield.HeaderText = "Subfield / Position"
        Me.ColSubfield.Name = "ColSubfield"
        Me.ColSubfield.ReadOnly = True
        Me.ColSubfield.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColValue
        '
        Me.ColValue.HeaderText = "Value"
        Me.ColValue.Name = "ColValue"
        Me.ColValue.ReadOnly = True
        Me.ColValue.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtTagID)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 41)
        Me.Panel2.TabIndex = 0
        '
        'txtTagID
        '
        Me.txtTagID.AccessibleName = "0"
        Me.txtTagID.Location = New System.Drawing.Point(67, 9)
        Me.txtTagID.MaxLength = 3
        Me.txtTagID.Name = "txtTagID"
        Me.txtTagID.Size = New System.Drawing.Size(56, 23)
        Me.txtTagID.TabIndex = 4
        Me.txtTagID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(61, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tag ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DlgMarcfieldSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 451)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMarcfieldSelect"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเขตข้อมูล"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents dgvSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkMerge As System.Windows.Forms.CheckBox
End Class
