<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmSimilarityRec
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
        Me.dgvListSubject = New System.Windows.Forms.DataGridView()
        Me.subject_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.subject_Tag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_LCSH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subject_MARC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubjectHDSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbCheckAll = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(502, 363)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(245, 20)
        Me.lblTitle.Text = "AuthFrmSimilarityRec"
        '
        'dgvListSubject
        '
        Me.dgvListSubject.AllowUserToAddRows = False
        Me.dgvListSubject.AllowUserToDeleteRows = False
        Me.dgvListSubject.AllowUserToResizeColumns = False
        Me.dgvListSubject.AllowUserToResizeRows = False
        Me.dgvListSubject.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvListSubject.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvListSubject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvListSubject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListSubject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.subject_check, Me.subject_Tag, Me.subject_id, Me.subject_LCSH, Me.subject_MARC, Me.SubjectHDSt})
        Me.dgvListSubject.Location = New System.Drawing.Point(0, 0)
        Me.dgvListSubject.Name = "dgvListSubject"
        Me.dgvListSubject.RowHeadersVisible = False
        Me.dgvListSubject.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListSubject.Size = New System.Drawing.Size(498, 316)
        Me.dgvListSubject.TabIndex = 25
        '
        'subject_check
        '
        Me.subject_check.HeaderText = ""
        Me.subject_check.Name = "subject_check"
        Me.subject_check.Width = 20
        '
        'subject_Tag
        '
        Me.subject_Tag.HeaderText = "Tag"
        Me.subject_Tag.Name = "subject_Tag"
        Me.subject_Tag.Width = 45
        '
        'subject_id
        '
        Me.subject_id.HeaderText = "ID"
        Me.subject_id.Name = "subject_id"
        Me.subject_id.Width = 75
        '
        'subject_LCSH
        '
        Me.subject_LCSH.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.subject_LCSH.HeaderText = "Heading"
        Me.subject_LCSH.Name = "subject_LCSH"
        Me.subject_LCSH.ReadOnly = True
        '
        'subject_MARC
        '
        Me.subject_MARC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.subject_MARC.HeaderText = "MARC21"
        Me.subject_MARC.Name = "subject_MARC"
        '
        'SubjectHDSt
        '
        Me.SubjectHDSt.HeaderText = "HSt"
        Me.SubjectHDSt.Name = "SubjectHDSt"
        Me.SubjectHDSt.Visible = False
        Me.SubjectHDSt.Width = 30
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbCheckAll)
        Me.Panel1.Controls.Add(Me.dgvListSubject)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(498, 359)
        Me.Panel1.TabIndex = 26
        '
        'cbCheckAll
        '
        Me.cbCheckAll.AutoSize = True
        Me.cbCheckAll.BackColor = System.Drawing.Color.Transparent
        Me.cbCheckAll.Location = New System.Drawing.Point(4, 6)
        Me.cbCheckAll.Name = "cbCheckAll"
        Me.cbCheckAll.Size = New System.Drawing.Size(15, 14)
        Me.cbCheckAll.TabIndex = 26
        Me.cbCheckAll.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancle)
        Me.Panel2.Controls.Add(Me.btnOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(2, 320)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(498, 41)
        Me.Panel2.TabIndex = 27
        '
        'btnCancle
        '
        Me.btnCancle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancle.Location = New System.Drawing.Point(418, 9)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 28)
        Me.btnCancle.TabIndex = 30
        Me.btnCancle.Text = "ยกเลิก"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(350, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 28)
        Me.btnOK.TabIndex = 29
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmSimilarityRec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 387)
        Me.Name = "AuthFrmSimilarityRec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AuthFrmSimilarityRec"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvListSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvListSubject As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cbCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents subject_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents subject_Tag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_LCSH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject_MARC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubjectHDSt As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
