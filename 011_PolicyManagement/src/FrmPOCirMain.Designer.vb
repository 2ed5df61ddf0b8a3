<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirMain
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tpBorOtherLoc = New System.Windows.Forms.TabPage()
        Me.tpblockpolicy = New System.Windows.Forms.TabPage()
        Me.tpClaimpolicy = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblhelp = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.lblTimes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dgvClaim = New System.Windows.Forms.DataGridView()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpFinePolicy = New System.Windows.Forms.TabPage()
        Me.tcFinepolicy = New System.Windows.Forms.TabControl()
        Me.tpFinerate = New System.Windows.Forms.TabPage()
        Me.tpFinetype = New System.Windows.Forms.TabPage()
        Me.tpCirculationPolicy = New System.Windows.Forms.TabPage()
        Me.TCCir = New System.Windows.Forms.TabControl()
        Me.tpMaxOccup = New System.Windows.Forms.TabPage()
        Me.tpGrpsumcir = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtGrpSumcirClose = New System.Windows.Forms.RadioButton()
        Me.rbtGrpSumCir = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlGrpsumcir = New System.Windows.Forms.Panel()
        Me.tpPTcirPolicy = New System.Windows.Forms.TabPage()
        Me.tpPatronPolicy = New System.Windows.Forms.TabPage()
        Me.tbCirculation = New System.Windows.Forms.TabControl()
        Me.tpSelfcir = New System.Windows.Forms.TabPage()
        Me.pnlBackground.SuspendLayout()
        Me.tpClaimpolicy.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvClaim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFinePolicy.SuspendLayout()
        Me.tcFinepolicy.SuspendLayout()
        Me.tpCirculationPolicy.SuspendLayout()
        Me.TCCir.SuspendLayout()
        Me.tpGrpsumcir.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbCirculation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.tbCirculation)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'tpBorOtherLoc
        '
        resources.ApplyResources(Me.tpBorOtherLoc, "tpBorOtherLoc")
        Me.tpBorOtherLoc.Name = "tpBorOtherLoc"
        Me.tpBorOtherLoc.UseVisualStyleBackColor = True
        '
        'tpblockpolicy
        '
        resources.ApplyResources(Me.tpblockpolicy, "tpblockpolicy")
        Me.tpblockpolicy.Name = "tpblockpolicy"
        Me.tpblockpolicy.UseVisualStyleBackColor = True
        '
        'tpClaimpolicy
        '
        Me.tpClaimpolicy.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpClaimpolicy.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tpClaimpolicy, "tpClaimpolicy")
        Me.tpClaimpolicy.Name = "tpClaimpolicy"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvClaim)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTimes, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTime, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblhelp, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblhelp
        '
        Me.lblhelp.BackColor = System.Drawing.SystemColors.Info
        Me.lblhelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblhelp, 3)
        Me.lblhelp.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblhelp, "lblhelp")
        Me.lblhelp.Name = "lblhelp"
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.txtTime, "txtTime")
        Me.txtTime.Name = "txtTime"
        '
        'lblTimes
        '
        resources.ApplyResources(Me.lblTimes, "lblTimes")
        Me.lblTimes.Name = "lblTimes"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOK, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'dgvClaim
        '
        Me.dgvClaim.AllowUserToAddRows = False
        Me.dgvClaim.AllowUserToResizeColumns = False
        Me.dgvClaim.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvClaim.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvClaim.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvClaim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvClaim.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClaim.ColumnHeadersVisible = False
        Me.dgvClaim.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTime, Me.ColData})
        resources.ApplyResources(Me.dgvClaim, "dgvClaim")
        Me.dgvClaim.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvClaim.MultiSelect = False
        Me.dgvClaim.Name = "dgvClaim"
        Me.dgvClaim.RowHeadersVisible = False
        Me.dgvClaim.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColData.DataPropertyName = "claimperiod"
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        Me.ColData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColTime
        '
        Me.ColTime.DataPropertyName = "Time"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColTime.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColTime, "ColTime")
        Me.ColTime.Name = "ColTime"
        Me.ColTime.ReadOnly = True
        Me.ColTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tpFinePolicy
        '
        Me.tpFinePolicy.Controls.Add(Me.tcFinepolicy)
        resources.ApplyResources(Me.tpFinePolicy, "tpFinePolicy")
        Me.tpFinePolicy.Name = "tpFinePolicy"
        Me.tpFinePolicy.UseVisualStyleBackColor = True
        '
        'tcFinepolicy
        '
        Me.tcFinepolicy.Controls.Add(Me.tpFinetype)
        Me.tcFinepolicy.Controls.Add(Me.tpFinerate)
        resources.ApplyResources(Me.tcFinepolicy, "tcFinepolicy")
        Me.tcFinepolicy.Name = "tcFinepolicy"
        Me.tcFinepolicy.SelectedIndex = 0
        '
        'tpFinerate
        '
        resources.ApplyResources(Me.tpFinerate, "tpFinerate")
        Me.tpFinerate.Name = "tpFinerate"
        Me.tpFinerate.UseVisualStyleBackColor = True
        '
        'tpFinetype
        '
        resources.ApplyResources(Me.tpFinetype, "tpFinetype")
        Me.tpFinetype.Name = "tpFinetype"
        Me.tpFinetype.UseVisualStyleBackColor = True
        '
        'tpCirculationPolicy
        '
        Me.tpCirculationPolicy.Controls.Add(Me.TCCir)
        resources.ApplyResources(Me.tpCirculationPolicy, "tpCirculationPolicy")
        Me.tpCirculationPolicy.Name = "tpCirculationPolicy"
        Me.tpCirculationPolicy.UseVisualStyleBackColor = True
        '
        'TCCir
        '
        Me.TCCir.Controls.Add(Me.tpPTcirPolicy)
        Me.TCCir.Controls.Add(Me.tpGrpsumcir)
        Me.TCCir.Controls.Add(Me.tpMaxOccup)
        resources.ApplyResources(Me.TCCir, "TCCir")
        Me.TCCir.Name = "TCCir"
        Me.TCCir.SelectedIndex = 0
        '
        'tpMaxOccup
        '
        resources.ApplyResources(Me.tpMaxOccup, "tpMaxOccup")
        Me.tpMaxOccup.Name = "tpMaxOccup"
        Me.tpMaxOccup.UseVisualStyleBackColor = True
        '
        'tpGrpsumcir
        '
        Me.tpGrpsumcir.Controls.Add(Me.pnlGrpsumcir)
        Me.tpGrpsumcir.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.tpGrpsumcir, "tpGrpsumcir")
        Me.tpGrpsumcir.Name = "tpGrpsumcir"
        Me.tpGrpsumcir.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.rbtGrpSumCir)
        Me.GroupBox2.Controls.Add(Me.rbtGrpSumcirClose)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbtGrpSumcirClose
        '
        resources.ApplyResources(Me.rbtGrpSumcirClose, "rbtGrpSumcirClose")
        Me.rbtGrpSumcirClose.Checked = True
        Me.rbtGrpSumcirClose.Name = "rbtGrpSumcirClose"
        Me.rbtGrpSumcirClose.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbtGrpSumcirClose, resources.GetString("rbtGrpSumcirClose.ToolTip"))
        Me.rbtGrpSumcirClose.UseVisualStyleBackColor = True
        '
        'rbtGrpSumCir
        '
        resources.ApplyResources(Me.rbtGrpSumCir, "rbtGrpSumCir")
        Me.rbtGrpSumCir.Name = "rbtGrpSumCir"
        Me.ToolTip1.SetToolTip(Me.rbtGrpSumCir, resources.GetString("rbtGrpSumCir.ToolTip"))
        Me.rbtGrpSumCir.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Name = "Panel1"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'pnlGrpsumcir
        '
        resources.ApplyResources(Me.pnlGrpsumcir, "pnlGrpsumcir")
        Me.pnlGrpsumcir.Name = "pnlGrpsumcir"
        '
        'tpPTcirPolicy
        '
        resources.ApplyResources(Me.tpPTcirPolicy, "tpPTcirPolicy")
        Me.tpPTcirPolicy.Name = "tpPTcirPolicy"
        Me.tpPTcirPolicy.UseVisualStyleBackColor = True
        '
        'tpPatronPolicy
        '
        resources.ApplyResources(Me.tpPatronPolicy, "tpPatronPolicy")
        Me.tpPatronPolicy.Name = "tpPatronPolicy"
        Me.tpPatronPolicy.UseVisualStyleBackColor = True
        '
        'tbCirculation
        '
        Me.tbCirculation.Controls.Add(Me.tpPatronPolicy)
        Me.tbCirculation.Controls.Add(Me.tpCirculationPolicy)
        Me.tbCirculation.Controls.Add(Me.tpFinePolicy)
        Me.tbCirculation.Controls.Add(Me.tpClaimpolicy)
        Me.tbCirculation.Controls.Add(Me.tpblockpolicy)
        Me.tbCirculation.Controls.Add(Me.tpBorOtherLoc)
        Me.tbCirculation.Controls.Add(Me.tpSelfcir)
        resources.ApplyResources(Me.tbCirculation, "tbCirculation")
        Me.tbCirculation.Name = "tbCirculation"
        Me.tbCirculation.SelectedIndex = 0
        '
        'tpSelfcir
        '
        resources.ApplyResources(Me.tpSelfcir, "tpSelfcir")
        Me.tpSelfcir.Name = "tpSelfcir"
        Me.tpSelfcir.UseVisualStyleBackColor = True
        '
        'FrmPOCirMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPOCirMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackground.ResumeLayout(False)
        Me.tpClaimpolicy.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvClaim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFinePolicy.ResumeLayout(False)
        Me.tcFinepolicy.ResumeLayout(False)
        Me.tpCirculationPolicy.ResumeLayout(False)
        Me.TCCir.ResumeLayout(False)
        Me.tpGrpsumcir.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbCirculation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents tbCirculation As System.Windows.Forms.TabControl
    Friend WithEvents tpPatronPolicy As System.Windows.Forms.TabPage
    Friend WithEvents tpCirculationPolicy As System.Windows.Forms.TabPage
    Friend WithEvents TCCir As System.Windows.Forms.TabControl
    Friend WithEvents tpPTcirPolicy As System.Windows.Forms.TabPage
    Friend WithEvents tpGrpsumcir As System.Windows.Forms.TabPage
    Friend WithEvents pnlGrpsumcir As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbtGrpSumCir As System.Windows.Forms.RadioButton
    Friend WithEvents rbtGrpSumcirClose As System.Windows.Forms.RadioButton
    Friend WithEvents tpMaxOccup As System.Windows.Forms.TabPage
    Friend WithEvents tpFinePolicy As System.Windows.Forms.TabPage
    Friend WithEvents tcFinepolicy As System.Windows.Forms.TabControl
    Friend WithEvents tpFinetype As System.Windows.Forms.TabPage
    Friend WithEvents tpFinerate As System.Windows.Forms.TabPage
    Friend WithEvents tpClaimpolicy As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvClaim As System.Windows.Forms.DataGridView
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTimes As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents lblhelp As System.Windows.Forms.Label
    Friend WithEvents tpblockpolicy As System.Windows.Forms.TabPage
    Friend WithEvents tpBorOtherLoc As System.Windows.Forms.TabPage
    Friend WithEvents tpSelfcir As System.Windows.Forms.TabPage
End Class
