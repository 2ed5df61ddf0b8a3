<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthFrmSearchBibTag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthFrmSearchBibTag))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSearch1 = New System.Windows.Forms.Label()
        Me.dgvTag = New System.Windows.Forms.DataGridView()
        Me.Tag_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tag_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tag_Detail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSearchTag = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSearchCate = New System.Windows.Forms.ToolStripButton()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnCancle)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.dgvTag)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblSearch1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearchTag, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblSearch1
        '
        resources.ApplyResources(Me.lblSearch1, "lblSearch1")
        Me.lblSearch1.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch1.Name = "lblSearch1"
        '
        'dgvTag
        '
        Me.dgvTag.AllowUserToAddRows = False
        Me.dgvTag.AllowUserToDeleteRows = False
        Me.dgvTag.AllowUserToResizeColumns = False
        Me.dgvTag.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvTag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvTag, "dgvTag")
        Me.dgvTag.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tag_Check, Me.Tag_ID, Me.Tag_Detail})
        Me.dgvTag.Name = "dgvTag"
        Me.dgvTag.RowHeadersVisible = False
        '
        'Tag_Check
        '
        resources.ApplyResources(Me.Tag_Check, "Tag_Check")
        Me.Tag_Check.Name = "Tag_Check"
        '
        'Tag_ID
        '
        resources.ApplyResources(Me.Tag_ID, "Tag_ID")
        Me.Tag_ID.Name = "Tag_ID"
        '
        'Tag_Detail
        '
        Me.Tag_Detail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tag_Detail.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Tag_Detail, "Tag_Detail")
        Me.Tag_Detail.Name = "Tag_Detail"
        '
        'txtSearchTag
        '
        resources.ApplyResources(Me.txtSearchTag, "txtSearchTag")
        Me.txtSearchTag.Name = "txtSearchTag"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCate})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbSearchCate
        '
        Me.tsbSearchCate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchCate.Image = My.Resources.Resources.Search24x24
        resources.ApplyResources(Me.tsbSearchCate, "tsbSearchCate")
        Me.tsbSearchCate.Name = "tsbSearchCate"
        '
        'btnCancle
        '
        resources.ApplyResources(Me.btnCancle, "btnCancle")
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AuthFrmSearchBibTag
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AuthFrmSearchBibTag"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblSearch1 As System.Windows.Forms.Label
    Friend WithEvents dgvTag As System.Windows.Forms.DataGridView
    Friend WithEvents Tag_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tag_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tag_Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSearchTag As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearchCate As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancle As System.Windows.Forms.Button
    Friend WithEvents btnOK As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
