<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirEditHoldLocationPriority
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirEditHoldLocationPriority))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvItemHold = New System.Windows.Forms.DataGridView()
        Me.dgvEdithold = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.txtlocation = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.ColitemholdCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colitemholdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdPatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdPatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholdlocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdHolddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdQueueno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemholdNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholdpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholdid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemholduserlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colHoldeditholdno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdpatroncode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdpatronname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdlocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdholddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdqueueno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdnote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoldeditholdqueue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEdithold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvItemHold)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvEdithold)
        '
        'dgvItemHold
        '
        Me.dgvItemHold.AllowUserToAddRows = False
        Me.dgvItemHold.AllowUserToDeleteRows = False
        Me.dgvItemHold.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItemHold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItemHold.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvItemHold.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemHold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItemHold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemHold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColitemholdCheck, Me.Colitemholdno, Me.ColitemholdPatroncode, Me.ColitemholdPatronname, Me.Colitemholdlocationname, Me.ColitemholdHolddate, Me.ColitemholdQueueno, Me.ColitemholdNote, Me.Column2, Me.Colitemholdpatronid, Me.Colitemholdid, Me.Colitemholduserlocationid})
        resources.ApplyResources(Me.dgvItemHold, "dgvItemHold")
        Me.dgvItemHold.MultiSelect = False
        Me.dgvItemHold.Name = "dgvItemHold"
        Me.dgvItemHold.RowHeadersVisible = False
        Me.dgvItemHold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgvEdithold
        '
        Me.dgvEdithold.AllowUserToAddRows = False
        Me.dgvEdithold.AllowUserToDeleteRows = False
        Me.dgvEdithold.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvEdithold.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEdithold.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEdithold.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEdithold.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEdithold.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHoldeditholdcheck, Me.colHoldeditholdno, Me.colHoldeditholdpatroncode, Me.colHoldeditholdpatronname, Me.colHoldeditholdlocationname, Me.colHoldeditholdholddate, Me.colHoldeditholdqueueno, Me.colHoldeditholdnote, Me.DataGridViewTextBoxColumn8, Me.colHoldeditholdpatronid, Me.colHoldeditholdid, Me.colHoldeditholdqueue})
        resources.ApplyResources(Me.dgvEdithold, "dgvEdithold")
        Me.dgvEdithold.MultiSelect = False
        Me.dgvEdithold.Name = "dgvEdithold"
        Me.dgvEdithold.RowHeadersVisible = False
        Me.dgvEdithold.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbarcode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtlocation, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtbarcode
        '
        resources.ApplyResources(Me.txtbarcode, "txtbarcode")
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.ReadOnly = True
        '
        'txtlocation
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtlocation, 3)
        resources.ApplyResources(Me.txtlocation, "txtlocation")
        Me.txtlocation.Name = "txtlocation"
        Me.txtlocation.ReadOnly = True
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnPreview)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'ColitemholdCheck
        '
        resources.ApplyResources(Me.ColitemholdCheck, "ColitemholdCheck")
        Me.ColitemholdCheck.Name = "ColitemholdCheck"
        Me.ColitemholdCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColitemholdCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Colitemholdno
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colitemholdno.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Colitemholdno, "Colitemholdno")
        Me.Colitemholdno.Name = "Colitemholdno"
        Me.Colitemholdno.ReadOnly = True
        Me.Colitemholdno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColitemholdPatroncode
        '
        resources.ApplyResources(Me.ColitemholdPatroncode, "ColitemholdPatroncode")
        Me.ColitemholdPatroncode.Name = "ColitemholdPatroncode"
        Me.ColitemholdPatroncode.ReadOnly = True
        Me.ColitemholdPatroncode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColitemholdPatronname
        '
        resources.ApplyResources(Me.ColitemholdPatronname, "ColitemholdPatronname")
        Me.ColitemholdPatronname.Name = "ColitemholdPatronname"
        Me.ColitemholdPatronname.ReadOnly = True
        Me.ColitemholdPatronname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colitemholdlocationname
        '
        resources.ApplyResources(Me.Colitemholdlocationname, "Colitemholdlocationname")
        Me.Colitemholdlocationname.Name = "Colitemholdlocationname"
        Me.Colitemholdlocationname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColitemholdHolddate
        '
        resources.ApplyResources(Me.ColitemholdHolddate, "ColitemholdHolddate")
        Me.ColitemholdHolddate.Name = "ColitemholdHolddate"
        Me.ColitemholdHolddate.ReadOnly = True
        Me.ColitemholdHolddate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColitemholdQueueno
        '
        resources.ApplyResources(Me.ColitemholdQueueno, "ColitemholdQueueno")
        Me.ColitemholdQueueno.Name = "ColitemholdQueueno"
        Me.ColitemholdQueueno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColitemholdNote
        '
        resources.ApplyResources(Me.ColitemholdNote, "ColitemholdNote")
        Me.ColitemholdNote.Name = "ColitemholdNote"
        Me.ColitemholdNote.ReadOnly = True
        Me.ColitemholdNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colitemholdpatronid
        '
        resources.ApplyResources(Me.Colitemholdpatronid, "Colitemholdpatronid")
        Me.Colitemholdpatronid.Name = "Colitemholdpatronid"
        '
        'Colitemholdid
        '
        resources.ApplyResources(Me.Colitemholdid, "Colitemholdid")
        Me.Colitemholdid.Name = "Colitemholdid"
        '
        'Colitemholduserlocationid
        '
        resources.ApplyResources(Me.Colitemholduserlocationid, "Colitemholduserlocationid")
        Me.Colitemholduserlocationid.Name = "Colitemholduserlocationid"
        '
        'colHoldeditholdcheck
        '
        resources.ApplyResources(Me.colHoldeditholdcheck, "colHoldeditholdcheck")
        Me.colHoldeditholdcheck.Name = "colHoldeditholdcheck"
        Me.colHoldeditholdcheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colHoldeditholdno
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colHoldeditholdno.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colHoldeditholdno, "colHoldeditholdno")
        Me.colHoldeditholdno.Name = "colHoldeditholdno"
        Me.colHoldeditholdno.ReadOnly = True
        Me.colHoldeditholdno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdpatroncode
        '
        resources.ApplyResources(Me.colHoldeditholdpatroncode, "colHoldeditholdpatroncode")
        Me.colHoldeditholdpatroncode.Name = "colHoldeditholdpatroncode"
        Me.colHoldeditholdpatroncode.ReadOnly = True
        Me.colHoldeditholdpatroncode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdpatronname
        '
        resources.ApplyResources(Me.colHoldeditholdpatronname, "colHoldeditholdpatronname")
        Me.colHoldeditholdpatronname.Name = "colHoldeditholdpatronname"
        Me.colHoldeditholdpatronname.ReadOnly = True
        Me.colHoldeditholdpatronname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdlocationname
        '
        resources.ApplyResources(Me.colHoldeditholdlocationname, "colHoldeditholdlocationname")
        Me.colHoldeditholdlocationname.Name = "colHoldeditholdlocationname"
        Me.colHoldeditholdlocationname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdholddate
        '
        resources.ApplyResources(Me.colHoldeditholdholddate, "colHoldeditholdholddate")
        Me.colHoldeditholdholddate.Name = "colHoldeditholdholddate"
        Me.colHoldeditholdholddate.ReadOnly = True
        Me.colHoldeditholdholddate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdqueueno
        '
        resources.ApplyResources(Me.colHoldeditholdqueueno, "colHoldeditholdqueueno")
        Me.colHoldeditholdqueueno.Name = "colHoldeditholdqueueno"
        Me.colHoldeditholdqueueno.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colHoldeditholdqueueno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHoldeditholdnote
        '
        resources.ApplyResources(Me.colHoldeditholdnote, "colHoldeditholdnote")
        Me.colHoldeditholdnote.Name = "colHoldeditholdnote"
        Me.colHoldeditholdnote.ReadOnly = True
        Me.colHoldeditholdnote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'colHoldeditholdpatronid
        '
        resources.ApplyResources(Me.colHoldeditholdpatronid, "colHoldeditholdpatronid")
        Me.colHoldeditholdpatronid.Name = "colHoldeditholdpatronid"
        '
        'colHoldeditholdid
        '
        resources.ApplyResources(Me.colHoldeditholdid, "colHoldeditholdid")
        Me.colHoldeditholdid.Name = "colHoldeditholdid"
        '
        'colHoldeditholdqueue
        '
        resources.ApplyResources(Me.colHoldeditholdqueue, "colHoldeditholdqueue")
        Me.colHoldeditholdqueue.Name = "colHoldeditholdqueue"
        '
        'FrmCirEditHoldLocationPriority
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmCirEditHoldLocationPriority"
        Me.pnlBackground.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvItemHold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEdithold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvItemHold As System.Windows.Forms.DataGridView
    Friend WithEvents dgvEdithold As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    Friend WithEvents txtlocation As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents ColitemholdCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Colitemholdno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemholdPatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemholdPatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemholdlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemholdHolddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemholdQueueno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemholdNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemholdpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemholdid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemholduserlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colHoldeditholdno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdpatroncode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdpatronname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdholddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdqueueno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdnote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoldeditholdqueue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
