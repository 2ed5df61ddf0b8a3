<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBudgetMainConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBudgetMainConfig))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grbBudget = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvMainBudget = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tsbSubbudget = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopyStruct = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.lblWarnYear = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpLastUse = New System.Windows.Forms.DateTimePicker()
        Me.dtpLastTransac = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBGNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbBudget.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvMainBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tsbSubbudget.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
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
        Me.Panel1.Controls.Add(Me.grbBudget)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.grbDetail)
        Me.Panel1.Name = "Panel1"
        '
        'grbBudget
        '
        Me.grbBudget.Controls.Add(Me.Panel3)
        Me.grbBudget.Controls.Add(Me.Panel2)
        Me.grbBudget.Controls.Add(Me.tsbSubbudget)
        resources.ApplyResources(Me.grbBudget, "grbBudget")
        Me.grbBudget.ForeColor = System.Drawing.Color.Black
        Me.grbBudget.Name = "grbBudget"
        Me.grbBudget.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvMainBudget)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgvMainBudget
        '
        Me.dgvMainBudget.AllowUserToAddRows = False
        Me.dgvMainBudget.AllowUserToDeleteRows = False
        Me.dgvMainBudget.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvMainBudget.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvMainBudget.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainBudget.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMainBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMainBudget.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColBGNAME, Me.ColAmount, Me.ColUPID, Me.coldel})
        resources.ApplyResources(Me.dgvMainBudget, "dgvMainBudget")
        Me.dgvMainBudget.Name = "dgvMainBudget"
        Me.dgvMainBudget.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMainBudget.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMainBudget.RowHeadersVisible = False
        Me.dgvMainBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lblTotal)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.Name = "lblTotal"
        '
        'tsbSubbudget
        '
        resources.ApplyResources(Me.tsbSubbudget, "tsbSubbudget")
        Me.tsbSubbudget.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbSubbudget.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsbSubbudget.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.ToolStripButton1, Me.tsbDelete, Me.tsbCopyStruct})
        Me.tsbSubbudget.Name = "tsbSubbudget"
        '
        'tsbAdd
        '
        Me.tsbAdd.ForeColor = System.Drawing.Color.DimGray
        Me.tsbAdd.Image = My.Resources.Resources.Add32
        resources.ApplyResources(Me.tsbAdd, "tsbAdd")
        Me.tsbAdd.Name = "tsbAdd"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = My.Resources.Resources.Delete24x24
        resources.ApplyResources(Me.tsbDelete, "tsbDelete")
        Me.tsbDelete.Name = "tsbDelete"
        '
        'tsbCopyStruct
        '
        Me.tsbCopyStruct.ForeColor = System.Drawing.Color.DimGray
        Me.tsbCopyStruct.Image = My.Resources.Resources.application_double
        resources.ApplyResources(Me.tsbCopyStruct, "tsbCopyStruct")
        Me.tsbCopyStruct.Name = "tsbCopyStruct"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOk, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'grbDetail
        '
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel3)
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel2)
        Me.grbDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblYear, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtYear, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblEndDate, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStartDate, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpStart, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpEnd, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblWarnYear, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpLastUse, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpLastTransac, 1, 7)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblYear
        '
        resources.ApplyResources(Me.lblYear, "lblYear")
        Me.lblYear.Name = "lblYear"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtYear, "txtYear")
        Me.txtYear.Name = "txtYear"
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'dtpStart
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpStart, 3)
        resources.ApplyResources(Me.dtpStart, "dtpStart")
        Me.dtpStart.Name = "dtpStart"
        '
        'dtpEnd
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpEnd, 3)
        resources.ApplyResources(Me.dtpEnd, "dtpEnd")
        Me.dtpEnd.Name = "dtpEnd"
        '
        'lblWarnYear
        '
        resources.ApplyResources(Me.lblWarnYear, "lblWarnYear")
        Me.lblWarnYear.ForeColor = System.Drawing.Color.Red
        Me.lblWarnYear.Name = "lblWarnYear"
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
        'dtpLastUse
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpLastUse, 3)
        resources.ApplyResources(Me.dtpLastUse, "dtpLastUse")
        Me.dtpLastUse.Name = "dtpLastUse"
        '
        'dtpLastTransac
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.dtpLastTransac, 3)
        resources.ApplyResources(Me.dtpLastTransac, "dtpLastTransac")
        Me.dtpLastTransac.Name = "dtpLastTransac"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblWarning, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        resources.ApplyResources(Me.lblWarning, "lblWarning")
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Name = "lblWarning"
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColBGNAME
        '
        Me.ColBGNAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        Me.ColBGNAME.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColBGNAME, "ColBGNAME")
        Me.ColBGNAME.Name = "ColBGNAME"
        Me.ColBGNAME.ReadOnly = True
        '
        'ColAmount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0.0"
        Me.ColAmount.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'ColUPID
        '
        resources.ApplyResources(Me.ColUPID, "ColUPID")
        Me.ColUPID.Name = "ColUPID"
        Me.ColUPID.ReadOnly = True
        '
        'coldel
        '
        resources.ApplyResources(Me.coldel, "coldel")
        Me.coldel.Image = My.Resources.Resources.GridDelete16
        Me.coldel.Name = "coldel"
        Me.coldel.ReadOnly = True
        '
        'FrmBudgetMainConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmBudgetMainConfig"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grbBudget.ResumeLayout(False)
        Me.grbBudget.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvMainBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tsbSubbudget.ResumeLayout(False)
        Me.tsbSubbudget.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents grbBudget As System.Windows.Forms.GroupBox
    Friend WithEvents dgvMainBudget As System.Windows.Forms.DataGridView
    Friend WithEvents tsbSubbudget As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblWarnYear As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpLastUse As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpLastTransac As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents tsbCopyStruct As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBGNAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldel As System.Windows.Forms.DataGridViewImageColumn
End Class
