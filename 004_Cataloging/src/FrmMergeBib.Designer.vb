<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMergeBib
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMergeBib))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnMerge = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvMerge = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tstMergeBib = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbMergeLoad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbMergeSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsdMergeItem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvMain = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tstMainBib = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbMainLoad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbMainSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsdMainItem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ColMTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMAuth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSInd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSInd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSAuth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnMerge
        '
        resources.ApplyResources(Me.btnMerge, "btnMerge")
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvMerge)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvMerge
        '
        Me.dgvMerge.AllowUserToAddRows = False
        Me.dgvMerge.AllowUserToDeleteRows = False
        Me.dgvMerge.AllowUserToResizeColumns = False
        Me.dgvMerge.AllowUserToResizeRows = False
        Me.dgvMerge.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMerge.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMerge.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvMerge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMerge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSCheck, Me.ColSTag, Me.ColSInd1, Me.ColSInd2, Me.ColSData, Me.ColSAuth})
        resources.ApplyResources(Me.dgvMerge, "dgvMerge")
        Me.dgvMerge.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMerge.Name = "dgvMerge"
        Me.dgvMerge.RowHeadersVisible = False
        Me.dgvMerge.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tstMergeBib, Me.tsbMergeLoad, Me.ToolStripLabel4, Me.tsbMergeSearch, Me.tsdMergeItem})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tstMergeBib
        '
        resources.ApplyResources(Me.tstMergeBib, "tstMergeBib")
        Me.tstMergeBib.Control.MinimumSize = New System.Drawing.Size(Me.tstMergeBib.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        Me.tstMergeBib.Name = "tstMergeBib"
        '
        'tsbMergeLoad
        '
        resources.ApplyResources(Me.tsbMergeLoad, "tsbMergeLoad")
        Me.tsbMergeLoad.Name = "tsbMergeLoad"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'tsbMergeSearch
        '
        resources.ApplyResources(Me.tsbMergeSearch, "tsbMergeSearch")
        Me.tsbMergeSearch.Name = "tsbMergeSearch"
        '
        'tsdMergeItem
        '
        Me.tsdMergeItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsdMergeItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsdMergeItem, "tsdMergeItem")
        Me.tsdMergeItem.Name = "tsdMergeItem"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvMain)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AllowUserToDeleteRows = False
        Me.dgvMain.AllowUserToResizeColumns = False
        Me.dgvMain.AllowUserToResizeRows = False
        Me.dgvMain.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMain.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMTag, Me.ColMInd1, Me.ColMInd2, Me.ColMData, Me.ColMAuth})
        resources.ApplyResources(Me.dgvMain, "dgvMain")
        Me.dgvMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.RowHeadersVisible = False
        Me.dgvMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tstMainBib, Me.tsbMainLoad, Me.ToolStripLabel3, Me.tsbMainSearch, Me.tsdMainItem})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'tstMainBib
        '
        resources.ApplyResources(Me.tstMainBib, "tstMainBib")
        Me.tstMainBib.Control.MinimumSize = New System.Drawing.Size(Me.tstMainBib.Width, 0) 'Mono sizes a tool-strip text box by its text, not by its Size
        Me.tstMainBib.Name = "tstMainBib"
        '
        'tsbMainLoad
        '
        resources.ApplyResources(Me.tsbMainLoad, "tsbMainLoad")
        Me.tsbMainLoad.Name = "tsbMainLoad"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'tsbMainSearch
        '
        resources.ApplyResources(Me.tsbMainSearch, "tsbMainSearch")
        Me.tsbMainSearch.Name = "tsbMainSearch"
        '
        'tsdMainItem
        '
        Me.tsdMainItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsdMainItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsdMainItem, "tsdMainItem")
        Me.tsdMainItem.Name = "tsdMainItem"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnMerge, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ColMTag
        '
        resources.ApplyResources(Me.ColMTag, "ColMTag")
        Me.ColMTag.Name = "ColMTag"
        Me.ColMTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMInd1
        '
        resources.ApplyResources(Me.ColMInd1, "ColMInd1")
        Me.ColMInd1.Name = "ColMInd1"
        Me.ColMInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMInd2
        '
        resources.ApplyResources(Me.ColMInd2, "ColMInd2")
        Me.ColMInd2.Name = "ColMInd2"
        Me.ColMInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMData
        '
        Me.ColMData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColMData.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ColMData, "ColMData")
        Me.ColMData.Name = "ColMData"
        Me.ColMData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColMAuth
        '
        resources.ApplyResources(Me.ColMAuth, "ColMAuth")
        Me.ColMAuth.Name = "ColMAuth"
        '
        'ColSCheck
        '
        Me.ColSCheck.FalseValue = "False"
        resources.ApplyResources(Me.ColSCheck, "ColSCheck")
        Me.ColSCheck.Name = "ColSCheck"
        Me.ColSCheck.TrueValue = "True"
        '
        'ColSTag
        '
        resources.ApplyResources(Me.ColSTag, "ColSTag")
        Me.ColSTag.Name = "ColSTag"
        Me.ColSTag.ReadOnly = True
        Me.ColSTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSInd1
        '
        resources.ApplyResources(Me.ColSInd1, "ColSInd1")
        Me.ColSInd1.Name = "ColSInd1"
        Me.ColSInd1.ReadOnly = True
        Me.ColSInd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSInd2
        '
        resources.ApplyResources(Me.ColSInd2, "ColSInd2")
        Me.ColSInd2.Name = "ColSInd2"
        Me.ColSInd2.ReadOnly = True
        Me.ColSInd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSData
        '
        Me.ColSData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSData.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.ColSData, "ColSData")
        Me.ColSData.Name = "ColSData"
        Me.ColSData.ReadOnly = True
        Me.ColSData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSAuth
        '
        resources.ApplyResources(Me.ColSAuth, "ColSAuth")
        Me.ColSAuth.Name = "ColSAuth"
        '
        'FrmMergeBib
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmMergeBib"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstMainBib As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbMainSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsdMainItem As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstMergeBib As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbMergeSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsdMergeItem As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMerge As System.Windows.Forms.DataGridView
    Friend WithEvents btnMerge As System.Windows.Forms.Button
    Friend WithEvents tsbMainLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMergeLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColSCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSAuth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMInd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMInd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMAuth As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
