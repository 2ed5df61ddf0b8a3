<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDDSelectTimesSendAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDDSelectTimesSendAdd))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtddlocation = New System.Windows.Forms.TextBox()
        Me.dgvSenddate = New System.Windows.Forms.DataGridView()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkallsvtime = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.colsenddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldateval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvSenddate)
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
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnSearch)
        Me.Panel1.Controls.Add(Me.txtddlocation)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Image = My.Resources.Resources.FormSearch20
        Me.btnSearch.Name = "btnSearch"
        Me.ToolTip1.SetToolTip(Me.btnSearch, resources.GetString("btnSearch.ToolTip"))
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtddlocation
        '
        resources.ApplyResources(Me.txtddlocation, "txtddlocation")
        Me.txtddlocation.Name = "txtddlocation"
        Me.ToolTip1.SetToolTip(Me.txtddlocation, resources.GetString("txtddlocation.ToolTip"))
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
        Me.dgvSenddate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colsenddate, Me.coldateval})
        Me.dgvSenddate.Name = "dgvSenddate"
        Me.dgvSenddate.RowHeadersVisible = False
        Me.ToolTip1.SetToolTip(Me.dgvSenddate, resources.GetString("dgvSenddate.ToolTip"))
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
        Me.Panel3.Controls.Add(Me.chkallsvtime)
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'chkallsvtime
        '
        resources.ApplyResources(Me.chkallsvtime, "chkallsvtime")
        Me.chkallsvtime.Name = "chkallsvtime"
        Me.ToolTip1.SetToolTip(Me.chkallsvtime, resources.GetString("chkallsvtime.ToolTip"))
        Me.chkallsvtime.UseVisualStyleBackColor = True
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
        'coldateval
        '
        resources.ApplyResources(Me.coldateval, "coldateval")
        Me.coldateval.Name = "coldateval"
        '
        'FrmDDSelectTimesSendAdd
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmDDSelectTimesSendAdd"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSenddate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSenddate As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtddlocation As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chkallsvtime As System.Windows.Forms.CheckBox
    Friend WithEvents colsenddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldateval As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
