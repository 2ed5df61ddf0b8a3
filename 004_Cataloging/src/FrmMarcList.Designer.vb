<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMarcList
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMarcList))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvTitle = New System.Windows.Forms.DataGridView()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMarc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dgvWorkSheet = New System.Windows.Forms.DataGridView()
        Me.ColTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvWorkSheet)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvTitle)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvTitle
        '
        Me.dgvTitle.AllowUserToAddRows = False
        Me.dgvTitle.AllowUserToDeleteRows = False
        Me.dgvTitle.AllowUserToResizeColumns = False
        Me.dgvTitle.AllowUserToResizeRows = False
        Me.dgvTitle.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvTitle.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTitle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTitle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTitle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTitle, Me.ColMarc})
        resources.ApplyResources(Me.dgvTitle, "dgvTitle")
        Me.dgvTitle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvTitle.MultiSelect = False
        Me.dgvTitle.Name = "dgvTitle"
        Me.dgvTitle.RowHeadersVisible = False
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColMarc
        '
        resources.ApplyResources(Me.ColMarc, "ColMarc")
        Me.ColMarc.Name = "ColMarc"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelect, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dgvWorkSheet
        '
        Me.dgvWorkSheet.AllowUserToAddRows = False
        Me.dgvWorkSheet.AllowUserToDeleteRows = False
        Me.dgvWorkSheet.AllowUserToResizeColumns = False
        Me.dgvWorkSheet.AllowUserToResizeRows = False
        Me.dgvWorkSheet.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvWorkSheet.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvWorkSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWorkSheet.ColumnHeadersVisible = False
        Me.dgvWorkSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTag, Me.ColInd1, Me.ColInd2, Me.ColData})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWorkSheet.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgvWorkSheet, "dgvWorkSheet")
        Me.dgvWorkSheet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvWorkSheet.GridColor = System.Drawing.SystemColors.Window
        Me.dgvWorkSheet.Name = "dgvWorkSheet"
        Me.dgvWorkSheet.RowHeadersVisible = False
        Me.dgvWorkSheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColTag
        '
        resources.ApplyResources(Me.ColTag, "ColTag")
        Me.ColTag.Name = "ColTag"
        '
        'ColInd1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColInd1, "ColInd1")
        Me.ColInd1.Name = "ColInd1"
        '
        'ColInd2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColInd2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColInd2, "ColInd2")
        Me.ColInd2.Name = "ColInd2"
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        '
        'FrmMarcList
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmMarcList"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvWorkSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvWorkSheet As System.Windows.Forms.DataGridView
    Friend WithEvents ColTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents dgvTitle As System.Windows.Forms.DataGridView
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMarc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
