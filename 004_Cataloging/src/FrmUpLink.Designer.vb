<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpLink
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpLink))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvLink = New System.Windows.Forms.DataGridView()
        Me.ColLChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColLUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColLDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbLAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbLDel = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvFile = New System.Windows.Forms.DataGridView()
        Me.ColFChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColFLink = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbFOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbFDel = New System.Windows.Forms.ToolStripButton()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSuccess
        '
        resources.ApplyResources(Me.btnSuccess, "btnSuccess")
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvLink)
        Me.TabPage1.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvLink
        '
        Me.dgvLink.AllowUserToAddRows = False
        Me.dgvLink.AllowUserToDeleteRows = False
        Me.dgvLink.AllowUserToResizeColumns = False
        Me.dgvLink.AllowUserToResizeRows = False
        Me.dgvLink.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvLink.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLink.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLink.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLChk, Me.ColLUrl, Me.ColLEdit, Me.ColLDel})
        resources.ApplyResources(Me.dgvLink, "dgvLink")
        Me.dgvLink.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLink.Name = "dgvLink"
        Me.dgvLink.RowHeadersVisible = False
        Me.dgvLink.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColLChk
        '
        resources.ApplyResources(Me.ColLChk, "ColLChk")
        Me.ColLChk.Name = "ColLChk"
        '
        'ColLUrl
        '
        Me.ColLUrl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLUrl.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColLUrl, "ColLUrl")
        Me.ColLUrl.Name = "ColLUrl"
        Me.ColLUrl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLUrl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLEdit
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = resources.GetObject("DataGridViewCellStyle3.NullValue")
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        Me.ColLEdit.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColLEdit, "ColLEdit")
        Me.ColLEdit.Image = CType(resources.GetObject("ColLEdit.Image"), System.Drawing.Image)
        Me.ColLEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColLEdit.Name = "ColLEdit"
        '
        'ColLDel
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = resources.GetObject("DataGridViewCellStyle4.NullValue")
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.ColLDel.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColLDel, "ColLDel")
        Me.ColLDel.Image = CType(resources.GetObject("ColLDel.Image"), System.Drawing.Image)
        Me.ColLDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColLDel.Name = "ColLDel"
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLAdd, Me.tsbLDel})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'tsbLAdd
        '
        Me.tsbLAdd.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbLAdd, "tsbLAdd")
        Me.tsbLAdd.Name = "tsbLAdd"
        '
        'tsbLDel
        '
        Me.tsbLDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbLDel, "tsbLDel")
        Me.tsbLDel.Name = "tsbLDel"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvFile)
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvFile
        '
        Me.dgvFile.AllowUserToAddRows = False
        Me.dgvFile.AllowUserToDeleteRows = False
        Me.dgvFile.AllowUserToResizeColumns = False
        Me.dgvFile.AllowUserToResizeRows = False
        Me.dgvFile.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvFile.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFChk, Me.ColFLink, Me.ColFEdit, Me.ColFDel})
        resources.ApplyResources(Me.dgvFile, "dgvFile")
        Me.dgvFile.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvFile.Name = "dgvFile"
        Me.dgvFile.RowHeadersVisible = False
        Me.dgvFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColFChk
        '
        resources.ApplyResources(Me.ColFChk, "ColFChk")
        Me.ColFChk.Name = "ColFChk"
        '
        'ColFLink
        '
        Me.ColFLink.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColFLink.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColFLink, "ColFLink")
        Me.ColFLink.Name = "ColFLink"
        Me.ColFLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColFLink.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFEdit
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = resources.GetObject("DataGridViewCellStyle7.NullValue")
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFEdit.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColFEdit, "ColFEdit")
        Me.ColFEdit.Image = CType(resources.GetObject("ColFEdit.Image"), System.Drawing.Image)
        Me.ColFEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColFEdit.Name = "ColFEdit"
        '
        'ColFDel
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = resources.GetObject("DataGridViewCellStyle8.NullValue")
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(2)
        Me.ColFDel.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColFDel, "ColFDel")
        Me.ColFDel.Image = CType(resources.GetObject("ColFDel.Image"), System.Drawing.Image)
        Me.ColFDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColFDel.Name = "ColFDel"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFOpen, Me.tsbFDel})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbFOpen
        '
        Me.tsbFOpen.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbFOpen, "tsbFOpen")
        Me.tsbFOpen.Name = "tsbFOpen"
        '
        'tsbFDel
        '
        Me.tsbFDel.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.tsbFDel, "tsbFDel")
        Me.tsbFDel.Name = "tsbFDel"
        '
        'dlgOpen
        '
        Me.dlgOpen.Multiselect = True
        Me.dlgOpen.RestoreDirectory = True
        Me.dlgOpen.SupportMultiDottedExtensions = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSuccess, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmUpLink
        '
        resources.ApplyResources(Me, "$this")
        Me.MinimizeBox = False
        Me.Name = "FrmUpLink"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbFOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvFile As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvLink As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColLChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColLUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColLDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColFLink As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFDel As System.Windows.Forms.DataGridViewImageColumn
End Class
