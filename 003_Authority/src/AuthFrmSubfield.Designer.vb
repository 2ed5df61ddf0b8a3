<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmSubfield
    Inherits BelsaVik._inheritForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdSubfield = New System.Windows.Forms.DataGridView()
        Me.Subfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descript = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        CType(Me.grdSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.lblDescription)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.grdSubfield)
        Me.pnlBackground.Size = New System.Drawing.Size(391, 310)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(150, 20)
        Me.lblTitle.Text = "AuthFrmSubfield"
        '
        'grdSubfield
        '
        Me.grdSubfield.AllowUserToAddRows = False
        Me.grdSubfield.AllowUserToDeleteRows = False
        Me.grdSubfield.AllowUserToResizeColumns = False
        Me.grdSubfield.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.grdSubfield.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSubfield.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdSubfield.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Subfield, Me.Descript, Me.RP})
        Me.grdSubfield.Location = New System.Drawing.Point(4, 36)
        Me.grdSubfield.Name = "grdSubfield"
        Me.grdSubfield.RowHeadersVisible = False
        Me.grdSubfield.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSubfield.Size = New System.Drawing.Size(384, 228)
        Me.grdSubfield.TabIndex = 22
        '
        'Subfield
        '
        Me.Subfield.HeaderText = ""
        Me.Subfield.Name = "Subfield"
        Me.Subfield.Width = 30
        '
        'Descript
        '
        Me.Descript.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descript.HeaderText = "Description"
        Me.Descript.Name = "Descript"
        '
        'RP
        '
        Me.RP.HeaderText = "Repeat"
        Me.RP.Name = "RP"
        Me.RP.Width = 70
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnOK.Location = New System.Drawing.Point(240, 272)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 28)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "ตกลง"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(316, 272)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 28)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(4, 12)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(45, 16)
        Me.lblDescription.TabIndex = 25
        Me.lblDescription.Text = "Label1"
        '
        'AuthFrmSubfield
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 334)
        Me.Name = "AuthFrmSubfield"
        Me.Text = "AuthFrmSubfield"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.grdSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents Subfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descript As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
