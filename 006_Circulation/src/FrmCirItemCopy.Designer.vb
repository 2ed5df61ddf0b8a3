<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirItemCopy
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirItemCopy))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvitemCopy = New System.Windows.Forms.DataGridView()
        Me.CtxtMenuCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxtMenuCopyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxtMenuCopyMARC = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxtMenuCopyCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxtMenuHold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.LbAuthor = New System.Windows.Forms.Label()
        Me.CoCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvitemCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtxtMenuCopy.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvitemCopy)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvitemCopy
        '
        Me.dgvitemCopy.AllowUserToAddRows = False
        Me.dgvitemCopy.AllowUserToDeleteRows = False
        Me.dgvitemCopy.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvitemCopy.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvitemCopy.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvitemCopy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvitemCopy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvitemCopy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CoCheck, Me.Colno, Me.ColItemid, Me.ColBarcode, Me.colCallno, Me.ColUnit, Me.colcopy, Me.ColitemClass, Me.ColLocation, Me.Colitemstatus, Me.colbibid})
        Me.dgvitemCopy.ContextMenuStrip = Me.CtxtMenuCopy
        resources.ApplyResources(Me.dgvitemCopy, "dgvitemCopy")
        Me.dgvitemCopy.MultiSelect = False
        Me.dgvitemCopy.Name = "dgvitemCopy"
        Me.dgvitemCopy.RowHeadersVisible = False
        Me.dgvitemCopy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'CtxtMenuCopy
        '
        resources.ApplyResources(Me.CtxtMenuCopy, "CtxtMenuCopy")
        Me.CtxtMenuCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxtMenuCopyItem, Me.CtxtMenuCopyMARC, Me.CtxtMenuCopyCard, Me.CtxtMenuHold})
        Me.CtxtMenuCopy.Name = "CtxtMenuChkO"
        '
        'CtxtMenuCopyItem
        '
        Me.CtxtMenuCopyItem.Name = "CtxtMenuCopyItem"
        resources.ApplyResources(Me.CtxtMenuCopyItem, "CtxtMenuCopyItem")
        '
        'CtxtMenuCopyMARC
        '
        Me.CtxtMenuCopyMARC.Name = "CtxtMenuCopyMARC"
        resources.ApplyResources(Me.CtxtMenuCopyMARC, "CtxtMenuCopyMARC")
        '
        'CtxtMenuCopyCard
        '
        Me.CtxtMenuCopyCard.Name = "CtxtMenuCopyCard"
        resources.ApplyResources(Me.CtxtMenuCopyCard, "CtxtMenuCopyCard")
        '
        'CtxtMenuHold
        '
        Me.CtxtMenuHold.Name = "CtxtMenuHold"
        resources.ApplyResources(Me.CtxtMenuHold, "CtxtMenuHold")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbTitle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LbAuthor, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Name = "Label4"
        '
        'lbTitle
        '
        resources.ApplyResources(Me.lbTitle, "lbTitle")
        Me.lbTitle.Name = "lbTitle"
        '
        'LbAuthor
        '
        resources.ApplyResources(Me.LbAuthor, "LbAuthor")
        Me.LbAuthor.Name = "LbAuthor"
        '
        'CoCheck
        '
        Me.CoCheck.FalseValue = "False"
        resources.ApplyResources(Me.CoCheck, "CoCheck")
        Me.CoCheck.Name = "CoCheck"
        Me.CoCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CoCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CoCheck.TrueValue = "True"
        '
        'Colno
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colno.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Colno, "Colno")
        Me.Colno.Name = "Colno"
        Me.Colno.ReadOnly = True
        '
        'ColItemid
        '
        resources.ApplyResources(Me.ColItemid, "ColItemid")
        Me.ColItemid.Name = "ColItemid"
        Me.ColItemid.ReadOnly = True
        '
        'ColBarcode
        '
        resources.ApplyResources(Me.ColBarcode, "ColBarcode")
        Me.ColBarcode.Name = "ColBarcode"
        Me.ColBarcode.ReadOnly = True
        '
        'colCallno
        '
        resources.ApplyResources(Me.colCallno, "colCallno")
        Me.colCallno.Name = "colCallno"
        Me.colCallno.ReadOnly = True
        '
        'ColUnit
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColUnit.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        Me.ColUnit.ReadOnly = True
        '
        'colcopy
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colcopy.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.colcopy, "colcopy")
        Me.colcopy.Name = "colcopy"
        Me.colcopy.ReadOnly = True
        '
        'ColitemClass
        '
        resources.ApplyResources(Me.ColitemClass, "ColitemClass")
        Me.ColitemClass.Name = "ColitemClass"
        Me.ColitemClass.ReadOnly = True
        '
        'ColLocation
        '
        resources.ApplyResources(Me.ColLocation, "ColLocation")
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        '
        'Colitemstatus
        '
        Me.Colitemstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Colitemstatus, "Colitemstatus")
        Me.Colitemstatus.Name = "Colitemstatus"
        Me.Colitemstatus.ReadOnly = True
        '
        'colbibid
        '
        resources.ApplyResources(Me.colbibid, "colbibid")
        Me.colbibid.Name = "colbibid"
        '
        'FrmCirItemCopy
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirItemCopy"
        Me.Controls.SetChildIndex(Me.pnlBackground, 0)
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvitemCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtxtMenuCopy.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvitemCopy As System.Windows.Forms.DataGridView
    Friend WithEvents CtxtMenuCopy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxtMenuCopyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMenuCopyMARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMenuCopyCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMenuHold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents LbAuthor As System.Windows.Forms.Label
    Friend WithEvents CoCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Colno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcopy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbibid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
