<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSelectTimesSend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDDSelectTimesSend))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvSenddate = New System.Windows.Forms.DataGridView()
        Me.collocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colddlocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldateval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSearchRespOfficer = New System.Windows.Forms.Button()
        Me.txtresponseofficer = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvSenddate)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'dgvSenddate
        '
        resources.ApplyResources(Me.dgvSenddate, "dgvSenddate")
        Me.dgvSenddate.AllowUserToAddRows = False
        Me.dgvSenddate.AllowUserToDeleteRows = False
        Me.dgvSenddate.AllowUserToResizeRows = False
        Me.dgvSenddate.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSenddate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSenddate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSenddate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.collocationname, Me.colsenddate, Me.colddlocationid, Me.coldateval})
        Me.dgvSenddate.Name = "dgvSenddate"
        Me.dgvSenddate.RowHeadersVisible = False
        Me.ToolTip1.SetToolTip(Me.dgvSenddate, resources.GetString("dgvSenddate.ToolTip"))
        '
        'collocationname
        '
        Me.collocationname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.collocationname, "collocationname")
        Me.collocationname.Name = "collocationname"
        '
        'colsenddate
        '
        Me.colsenddate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colsenddate, "colsenddate")
        Me.colsenddate.Name = "colsenddate"
        Me.colsenddate.ReadOnly = True
        Me.colsenddate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colsenddate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colddlocationid
        '
        resources.ApplyResources(Me.colddlocationid, "colddlocationid")
        Me.colddlocationid.Name = "colddlocationid"
        Me.colddlocationid.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colddlocationid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'coldateval
        '
        resources.ApplyResources(Me.coldateval, "coldateval")
        Me.coldateval.Name = "coldateval"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearchRespOfficer, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtresponseofficer, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'btnSearchRespOfficer
        '
        resources.ApplyResources(Me.btnSearchRespOfficer, "btnSearchRespOfficer")
        Me.btnSearchRespOfficer.Image = My.Resources.Resources.FormSearch20
        Me.btnSearchRespOfficer.Name = "btnSearchRespOfficer"
        Me.ToolTip1.SetToolTip(Me.btnSearchRespOfficer, resources.GetString("btnSearchRespOfficer.ToolTip"))
        Me.btnSearchRespOfficer.UseVisualStyleBackColor = True
        '
        'txtresponseofficer
        '
        resources.ApplyResources(Me.txtresponseofficer, "txtresponseofficer")
        Me.txtresponseofficer.Name = "txtresponseofficer"
        Me.ToolTip1.SetToolTip(Me.txtresponseofficer, resources.GetString("txtresponseofficer.ToolTip"))
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.ToolTip1.SetToolTip(Me.btnSave, resources.GetString("btnSave.ToolTip"))
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'FrmDDSelectTimesSend
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmDDSelectTimesSend"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvSenddate As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSearchRespOfficer As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtresponseofficer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents collocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colddlocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldateval As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
