<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHoldingList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHoldingList))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSuccess = New System.Windows.Forms.Button()
        Me.dgvHolding = New System.Windows.Forms.DataGridView()
        Me.ColHoldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvHolding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvHolding)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnNew
        '
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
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
        'dgvHolding
        '
        Me.dgvHolding.AllowUserToAddRows = False
        Me.dgvHolding.AllowUserToDeleteRows = False
        Me.dgvHolding.AllowUserToResizeColumns = False
        Me.dgvHolding.AllowUserToResizeRows = False
        Me.dgvHolding.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHolding.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHolding.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHolding.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHolding.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHoldID, Me.ColLocation, Me.ColFrequency, Me.ColStatus})
        resources.ApplyResources(Me.dgvHolding, "dgvHolding")
        Me.dgvHolding.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHolding.Name = "dgvHolding"
        Me.dgvHolding.RowHeadersVisible = False
        Me.dgvHolding.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColHoldID
        '
        resources.ApplyResources(Me.ColHoldID, "ColHoldID")
        Me.ColHoldID.Name = "ColHoldID"
        Me.ColHoldID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColLocation
        '
        Me.ColLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLocation.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColLocation, "ColLocation")
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFrequency
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColFrequency.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColFrequency, "ColFrequency")
        Me.ColFrequency.Name = "ColFrequency"
        Me.ColFrequency.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColStatus
        '
        resources.ApplyResources(Me.ColStatus, "ColStatus")
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSuccess, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNew, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmHoldingList
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHoldingList"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvHolding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvHolding As System.Windows.Forms.DataGridView
    Friend WithEvents ColHoldID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSuccess As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
