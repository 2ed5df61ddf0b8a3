<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPreview))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSuccess = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.BtnEdt = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DgvPreview = New System.Windows.Forms.DataGridView()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCh4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DgvPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.DgvPreview)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.BtnSuccess)
        Me.Panel2.Controls.Add(Me.BtnCancel)
        Me.Panel2.Name = "Panel2"
        '
        'BtnSuccess
        '
        resources.ApplyResources(Me.BtnSuccess, "BtnSuccess")
        Me.BtnSuccess.Name = "BtnSuccess"
        Me.BtnSuccess.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.BtnDown)
        Me.Panel3.Controls.Add(Me.BtnUp)
        Me.Panel3.Controls.Add(Me.BtnEdt)
        Me.Panel3.Controls.Add(Me.BtnDel)
        Me.Panel3.Controls.Add(Me.BtnAdd)
        Me.Panel3.Name = "Panel3"
        '
        'BtnDown
        '
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnDown.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.UseVisualStyleBackColor = False
        '
        'BtnUp
        '
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnUp.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.UseVisualStyleBackColor = False
        '
        'BtnEdt
        '
        resources.ApplyResources(Me.BtnEdt, "BtnEdt")
        Me.BtnEdt.Name = "BtnEdt"
        Me.BtnEdt.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        resources.ApplyResources(Me.BtnDel, "BtnDel")
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'LblAmount
        '
        resources.ApplyResources(Me.LblAmount, "LblAmount")
        Me.LblAmount.Name = "LblAmount"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.LblAmount)
        Me.Panel1.Name = "Panel1"
        '
        'DgvPreview
        '
        resources.ApplyResources(Me.DgvPreview, "DgvPreview")
        Me.DgvPreview.AllowUserToAddRows = False
        Me.DgvPreview.AllowUserToDeleteRows = False
        Me.DgvPreview.AllowUserToResizeColumns = False
        Me.DgvPreview.AllowUserToResizeRows = False
        Me.DgvPreview.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPreview.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvPreview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPreview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColData, Me.ColExp, Me.ColEn1, Me.ColEn2, Me.ColEn3, Me.ColEn4, Me.ColEn5, Me.ColEn6, Me.ColCh1, Me.ColCh2, Me.ColCh3, Me.ColCh4})
        Me.DgvPreview.MultiSelect = False
        Me.DgvPreview.Name = "DgvPreview"
        Me.DgvPreview.ReadOnly = True
        Me.DgvPreview.RowHeadersVisible = False
        Me.DgvPreview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        Me.ColData.ReadOnly = True
        '
        'ColExp
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColExp.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColExp, "ColExp")
        Me.ColExp.Name = "ColExp"
        Me.ColExp.ReadOnly = True
        '
        'ColEn1
        '
        resources.ApplyResources(Me.ColEn1, "ColEn1")
        Me.ColEn1.Name = "ColEn1"
        Me.ColEn1.ReadOnly = True
        '
        'ColEn2
        '
        resources.ApplyResources(Me.ColEn2, "ColEn2")
        Me.ColEn2.Name = "ColEn2"
        Me.ColEn2.ReadOnly = True
        '
        'ColEn3
        '
        resources.ApplyResources(Me.ColEn3, "ColEn3")
        Me.ColEn3.Name = "ColEn3"
        Me.ColEn3.ReadOnly = True
        '
        'ColEn4
        '
        resources.ApplyResources(Me.ColEn4, "ColEn4")
        Me.ColEn4.Name = "ColEn4"
        Me.ColEn4.ReadOnly = True
        '
        'ColEn5
        '
        resources.ApplyResources(Me.ColEn5, "ColEn5")
        Me.ColEn5.Name = "ColEn5"
        Me.ColEn5.ReadOnly = True
        '
        'ColEn6
        '
        resources.ApplyResources(Me.ColEn6, "ColEn6")
        Me.ColEn6.Name = "ColEn6"
        Me.ColEn6.ReadOnly = True
        '
        'ColCh1
        '
        resources.ApplyResources(Me.ColCh1, "ColCh1")
        Me.ColCh1.Name = "ColCh1"
        Me.ColCh1.ReadOnly = True
        '
        'ColCh2
        '
        resources.ApplyResources(Me.ColCh2, "ColCh2")
        Me.ColCh2.Name = "ColCh2"
        Me.ColCh2.ReadOnly = True
        '
        'ColCh3
        '
        resources.ApplyResources(Me.ColCh3, "ColCh3")
        Me.ColCh3.Name = "ColCh3"
        Me.ColCh3.ReadOnly = True
        '
        'ColCh4
        '
        resources.ApplyResources(Me.ColCh4, "ColCh4")
        Me.ColCh4.Name = "ColCh4"
        Me.ColCh4.ReadOnly = True
        '
        'FrmPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "FrmPreview"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DgvPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvPreview As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnEdt As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnSuccess As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCh4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
