<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirAddPatron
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirAddPatron))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMAXFINEBLOCK = New System.Windows.Forms.Label()
        Me.lblHOLDDAY = New System.Windows.Forms.Label()
        Me.lblREQUESTDAY = New System.Windows.Forms.Label()
        Me.lblMAXBIBHOLD = New System.Windows.Forms.Label()
        Me.txtMAXBIBHOLD = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMAXFINEBLOCK = New System.Windows.Forms.TextBox()
        Me.txtHOLDDAY = New System.Windows.Forms.TextBox()
        Me.txtREQUESTDAY = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdbFineYes = New System.Windows.Forms.RadioButton()
        Me.rdbFineNo = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdbGraceYes = New System.Windows.Forms.RadioButton()
        Me.rdbGraceNo = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rdbInsureYes = New System.Windows.Forms.RadioButton()
        Me.rdbInsureNo = New System.Windows.Forms.RadioButton()
        Me.lblMAXRFINEBLOCK = New System.Windows.Forms.Label()
        Me.txtMAXRFINEBLOCK = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ckbAllPttype = New System.Windows.Forms.CheckBox()
        Me.dgvPatrontype = New System.Windows.Forms.DataGridView()
        Me.ColCheck2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAllLocation = New System.Windows.Forms.CheckBox()
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.ColCheck1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlBackground.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPatrontype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.pnlBackground.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXFINEBLOCK, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHOLDDAY, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblREQUESTDAY, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXBIBHOLD, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMAXBIBHOLD, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMAXFINEBLOCK, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtHOLDDAY, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtREQUESTDAY, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel3, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXRFINEBLOCK, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMAXRFINEBLOCK, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 3, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblMAXFINEBLOCK
        '
        resources.ApplyResources(Me.lblMAXFINEBLOCK, "lblMAXFINEBLOCK")
        Me.lblMAXFINEBLOCK.Name = "lblMAXFINEBLOCK"
        '
        'lblHOLDDAY
        '
        resources.ApplyResources(Me.lblHOLDDAY, "lblHOLDDAY")
        Me.lblHOLDDAY.Name = "lblHOLDDAY"
        '
        'lblREQUESTDAY
        '
        resources.ApplyResources(Me.lblREQUESTDAY, "lblREQUESTDAY")
        Me.lblREQUESTDAY.Name = "lblREQUESTDAY"
        '
        'lblMAXBIBHOLD
        '
        resources.ApplyResources(Me.lblMAXBIBHOLD, "lblMAXBIBHOLD")
        Me.lblMAXBIBHOLD.Name = "lblMAXBIBHOLD"
        '
        'txtMAXBIBHOLD
        '
        Me.txtMAXBIBHOLD.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtMAXBIBHOLD, "txtMAXBIBHOLD")
        Me.txtMAXBIBHOLD.Name = "txtMAXBIBHOLD"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtMAXFINEBLOCK
        '
        Me.txtMAXFINEBLOCK.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtMAXFINEBLOCK, "txtMAXFINEBLOCK")
        Me.txtMAXFINEBLOCK.Name = "txtMAXFINEBLOCK"
        '
        'txtHOLDDAY
        '
        Me.txtHOLDDAY.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtHOLDDAY, "txtHOLDDAY")
        Me.txtHOLDDAY.Name = "txtHOLDDAY"
        '
        'txtREQUESTDAY
        '
        Me.txtREQUESTDAY.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtREQUESTDAY, "txtREQUESTDAY")
        Me.txtREQUESTDAY.Name = "txtREQUESTDAY"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbFineYes)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdbFineNo)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'rdbFineYes
        '
        resources.ApplyResources(Me.rdbFineYes, "rdbFineYes")
        Me.rdbFineYes.Checked = True
        Me.rdbFineYes.Name = "rdbFineYes"
        Me.rdbFineYes.TabStop = True
        Me.rdbFineYes.UseVisualStyleBackColor = True
        '
        'rdbFineNo
        '
        resources.ApplyResources(Me.rdbFineNo, "rdbFineNo")
        Me.rdbFineNo.Name = "rdbFineNo"
        Me.rdbFineNo.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.rdbGraceYes)
        Me.FlowLayoutPanel2.Controls.Add(Me.rdbGraceNo)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'rdbGraceYes
        '
        resources.ApplyResources(Me.rdbGraceYes, "rdbGraceYes")
        Me.rdbGraceYes.Name = "rdbGraceYes"
        Me.rdbGraceYes.UseVisualStyleBackColor = True
        '
        'rdbGraceNo
        '
        resources.ApplyResources(Me.rdbGraceNo, "rdbGraceNo")
        Me.rdbGraceNo.Checked = True
        Me.rdbGraceNo.Name = "rdbGraceNo"
        Me.rdbGraceNo.TabStop = True
        Me.rdbGraceNo.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.rdbInsureYes)
        Me.FlowLayoutPanel3.Controls.Add(Me.rdbInsureNo)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'rdbInsureYes
        '
        resources.ApplyResources(Me.rdbInsureYes, "rdbInsureYes")
        Me.rdbInsureYes.Name = "rdbInsureYes"
        Me.rdbInsureYes.UseVisualStyleBackColor = True
        '
        'rdbInsureNo
        '
        resources.ApplyResources(Me.rdbInsureNo, "rdbInsureNo")
        Me.rdbInsureNo.Checked = True
        Me.rdbInsureNo.Name = "rdbInsureNo"
        Me.rdbInsureNo.TabStop = True
        Me.rdbInsureNo.UseVisualStyleBackColor = True
        '
        'lblMAXRFINEBLOCK
        '
        resources.ApplyResources(Me.lblMAXRFINEBLOCK, "lblMAXRFINEBLOCK")
        Me.lblMAXRFINEBLOCK.Name = "lblMAXRFINEBLOCK"
        '
        'txtMAXRFINEBLOCK
        '
        Me.txtMAXRFINEBLOCK.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtMAXRFINEBLOCK, "txtMAXRFINEBLOCK")
        Me.txtMAXRFINEBLOCK.Name = "txtMAXRFINEBLOCK"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.Help32
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ckbAllPttype)
        Me.Panel2.Controls.Add(Me.dgvPatrontype)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ckbAllPttype
        '
        resources.ApplyResources(Me.ckbAllPttype, "ckbAllPttype")
        Me.ckbAllPttype.Name = "ckbAllPttype"
        Me.ckbAllPttype.UseVisualStyleBackColor = True
        '
        'dgvPatrontype
        '
        Me.dgvPatrontype.AllowUserToAddRows = False
        Me.dgvPatrontype.AllowUserToDeleteRows = False
        Me.dgvPatrontype.AllowUserToResizeColumns = False
        Me.dgvPatrontype.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPatrontype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPatrontype.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPatrontype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatrontype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck2, Me.DataGridViewTextBoxColumn2, Me.Colpttypeid})
        resources.ApplyResources(Me.dgvPatrontype, "dgvPatrontype")
        Me.dgvPatrontype.MultiSelect = False
        Me.dgvPatrontype.Name = "dgvPatrontype"
        Me.dgvPatrontype.ReadOnly = True
        Me.dgvPatrontype.RowHeadersVisible = False
        Me.dgvPatrontype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck2
        '
        resources.ApplyResources(Me.ColCheck2, "ColCheck2")
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Colpttypeid
        '
        resources.ApplyResources(Me.Colpttypeid, "Colpttypeid")
        Me.Colpttypeid.Name = "Colpttypeid"
        Me.Colpttypeid.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbAllLocation)
        Me.Panel1.Controls.Add(Me.dgvLocation)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAllLocation
        '
        resources.ApplyResources(Me.ckbAllLocation, "ckbAllLocation")
        Me.ckbAllLocation.Name = "ckbAllLocation"
        Me.ckbAllLocation.UseVisualStyleBackColor = True
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLocation.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck1, Me.ColNo, Me.Column2, Me.Collocationid})
        resources.ApplyResources(Me.dgvLocation, "dgvLocation")
        Me.dgvLocation.MultiSelect = False
        Me.dgvLocation.Name = "dgvLocation"
        Me.dgvLocation.ReadOnly = True
        Me.dgvLocation.RowHeadersVisible = False
        Me.dgvLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck1
        '
        resources.ApplyResources(Me.ColCheck1, "ColCheck1")
        Me.ColCheck1.Name = "ColCheck1"
        Me.ColCheck1.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Collocationid
        '
        resources.ApplyResources(Me.Collocationid, "Collocationid")
        Me.Collocationid.Name = "Collocationid"
        Me.Collocationid.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'FrmPOCirAddPatron
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirAddPatron"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvPatrontype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAllPttype As System.Windows.Forms.CheckBox
    Friend WithEvents dgvPatrontype As System.Windows.Forms.DataGridView
    Friend WithEvents ColCheck2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbAllLocation As System.Windows.Forms.CheckBox
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents ColCheck1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMAXFINEBLOCK As System.Windows.Forms.Label
    Friend WithEvents lblHOLDDAY As System.Windows.Forms.Label
    Friend WithEvents lblREQUESTDAY As System.Windows.Forms.Label
    Friend WithEvents lblMAXBIBHOLD As System.Windows.Forms.Label
    Friend WithEvents lblMAXRFINEBLOCK As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMAXBIBHOLD As System.Windows.Forms.TextBox
    Friend WithEvents txtMAXRFINEBLOCK As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMAXFINEBLOCK As System.Windows.Forms.TextBox
    Friend WithEvents txtHOLDDAY As System.Windows.Forms.TextBox
    Friend WithEvents txtREQUESTDAY As System.Windows.Forms.TextBox
    Friend WithEvents rdbFineYes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGraceYes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFineNo As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGraceNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdbInsureYes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbInsureNo As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel3 As Panel
End Class
