<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowArticles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShowArticles))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblFindText = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LbLIssue = New System.Windows.Forms.Label()
        Me.LblCntRowfind = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabShowArti = New System.Windows.Forms.TabControl()
        Me.T1 = New System.Windows.Forms.TabPage()
        Me.dgvAllidx = New System.Windows.Forms.DataGridView()
        Me.T2 = New System.Windows.Forms.TabPage()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColCheckin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJmarcid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabShowArti.SuspendLayout()
        Me.T1.SuspendLayout()
        CType(Me.dgvAllidx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel2)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Controls.Add(Me.LblFindText, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LbLIssue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCntRowfind, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LblFindText
        '
        resources.ApplyResources(Me.LblFindText, "LblFindText")
        Me.LblFindText.ForeColor = System.Drawing.Color.Black
        Me.LblFindText.Name = "LblFindText"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        '
        'LbLIssue
        '
        resources.ApplyResources(Me.LbLIssue, "LbLIssue")
        Me.LbLIssue.BackColor = System.Drawing.Color.Transparent
        Me.LbLIssue.ForeColor = System.Drawing.Color.Black
        Me.LbLIssue.Name = "LbLIssue"
        '
        'LblCntRowfind
        '
        resources.ApplyResources(Me.LblCntRowfind, "LblCntRowfind")
        Me.LblCntRowfind.ForeColor = System.Drawing.Color.Black
        Me.LblCntRowfind.Name = "LblCntRowfind"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TabShowArti, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TabShowArti
        '
        resources.ApplyResources(Me.TabShowArti, "TabShowArti")
        Me.TabShowArti.Controls.Add(Me.T1)
        Me.TabShowArti.Controls.Add(Me.T2)
        Me.TabShowArti.Name = "TabShowArti"
        Me.TabShowArti.SelectedIndex = 0
        '
        'T1
        '
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.Controls.Add(Me.dgvAllidx)
        Me.T1.Name = "T1"
        Me.T1.UseVisualStyleBackColor = True
        '
        'dgvAllidx
        '
        resources.ApplyResources(Me.dgvAllidx, "dgvAllidx")
        Me.dgvAllidx.AllowUserToAddRows = False
        Me.dgvAllidx.AllowUserToDeleteRows = False
        Me.dgvAllidx.AllowUserToOrderColumns = True
        Me.dgvAllidx.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAllidx.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAllidx.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAllidx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAllidx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAllidx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColTitle, Me.ColAuthor, Me.Colpage, Me.ColEdit, Me.ColDel, Me.ColCheckin, Me.ColJmarcid})
        Me.dgvAllidx.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvAllidx.MultiSelect = False
        Me.dgvAllidx.Name = "dgvAllidx"
        Me.dgvAllidx.RowHeadersVisible = False
        Me.dgvAllidx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'T2
        '
        resources.ApplyResources(Me.T2, "T2")
        Me.T2.Name = "T2"
        Me.T2.UseVisualStyleBackColor = True
        '
        'ColNo
        '
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColTitle.FillWeight = 168.75!
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        resources.ApplyResources(Me.ColAuthor, "ColAuthor")
        Me.ColAuthor.Name = "ColAuthor"
        '
        'Colpage
        '
        resources.ApplyResources(Me.Colpage, "Colpage")
        Me.Colpage.Name = "Colpage"
        '
        'ColEdit
        '
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Name = "ColDel"
        '
        'ColCheckin
        '
        resources.ApplyResources(Me.ColCheckin, "ColCheckin")
        Me.ColCheckin.Name = "ColCheckin"
        '
        'ColJmarcid
        '
        resources.ApplyResources(Me.ColJmarcid, "ColJmarcid")
        Me.ColJmarcid.Name = "ColJmarcid"
        '
        'FrmShowArticles
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmShowArticles"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabShowArti.ResumeLayout(False)
        Me.T1.ResumeLayout(False)
        CType(Me.dgvAllidx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LbLIssue As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvAllidx As System.Windows.Forms.DataGridView
    Friend WithEvents TabShowArti As System.Windows.Forms.TabControl
    Friend WithEvents T1 As System.Windows.Forms.TabPage
    Friend WithEvents T2 As System.Windows.Forms.TabPage
    Friend WithEvents LblFindText As System.Windows.Forms.Label
    Friend WithEvents LblCntRowfind As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColCheckin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJmarcid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
