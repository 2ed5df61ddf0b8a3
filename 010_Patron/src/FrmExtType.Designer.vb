<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExtType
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExtType))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxExtType = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvExtType = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblExtTypeTh = New System.Windows.Forms.Label()
        Me.lblExtTypeEng = New System.Windows.Forms.Label()
        Me.txtExtTypeEng = New System.Windows.Forms.TextBox()
        Me.txtExtTypeTh = New System.Windows.Forms.TextBox()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cRow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExtTypeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cExtTypeNameTh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cExtTypeNameEn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.gbxExtType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvExtType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.gbxExtType)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'gbxExtType
        '
        Me.gbxExtType.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.gbxExtType, "gbxExtType")
        Me.gbxExtType.Name = "gbxExtType"
        Me.gbxExtType.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvExtType)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvExtType
        '
        Me.dgvExtType.AllowUserToAddRows = False
        Me.dgvExtType.AllowUserToDeleteRows = False
        Me.dgvExtType.AllowUserToResizeColumns = False
        Me.dgvExtType.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvExtType.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvExtType.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExtType.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvExtType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExtType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCheck, Me.cRow, Me.colExtTypeID, Me.cExtTypeNameTh, Me.cExtTypeNameEn})
        resources.ApplyResources(Me.dgvExtType, "dgvExtType")
        Me.dgvExtType.Name = "dgvExtType"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExtType.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvExtType.RowHeadersVisible = False
        Me.dgvExtType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblExtTypeTh, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblExtTypeEng, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExtTypeEng, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExtTypeTh, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btndelete, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblExtTypeTh
        '
        resources.ApplyResources(Me.lblExtTypeTh, "lblExtTypeTh")
        Me.lblExtTypeTh.Name = "lblExtTypeTh"
        '
        'lblExtTypeEng
        '
        resources.ApplyResources(Me.lblExtTypeEng, "lblExtTypeEng")
        Me.lblExtTypeEng.Name = "lblExtTypeEng"
        '
        'txtExtTypeEng
        '
        resources.ApplyResources(Me.txtExtTypeEng, "txtExtTypeEng")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtExtTypeEng, 5)
        Me.txtExtTypeEng.Name = "txtExtTypeEng"
        '
        'txtExtTypeTh
        '
        resources.ApplyResources(Me.txtExtTypeTh, "txtExtTypeTh")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtExtTypeTh, 5)
        Me.txtExtTypeTh.Name = "txtExtTypeTh"
        '
        'btndelete
        '
        resources.ApplyResources(Me.btndelete, "btndelete")
        Me.btndelete.Name = "btndelete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cCheck
        '
        resources.ApplyResources(Me.cCheck, "cCheck")
        Me.cCheck.Name = "cCheck"
        '
        'cRow
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.cRow.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.cRow, "cRow")
        Me.cRow.Name = "cRow"
        '
        'colExtTypeID
        '
        resources.ApplyResources(Me.colExtTypeID, "colExtTypeID")
        Me.colExtTypeID.Name = "colExtTypeID"
        '
        'cExtTypeNameTh
        '
        Me.cExtTypeNameTh.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.cExtTypeNameTh, "cExtTypeNameTh")
        Me.cExtTypeNameTh.Name = "cExtTypeNameTh"
        '
        'cExtTypeNameEn
        '
        resources.ApplyResources(Me.cExtTypeNameEn, "cExtTypeNameEn")
        Me.cExtTypeNameEn.Name = "cExtTypeNameEn"
        '
        'FrmExtType
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmExtType"
        Me.pnlBackground.ResumeLayout(False)
        Me.gbxExtType.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvExtType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxExtType As System.Windows.Forms.GroupBox
    Friend WithEvents txtExtTypeEng As System.Windows.Forms.TextBox
    Friend WithEvents txtExtTypeTh As System.Windows.Forms.TextBox
    Friend WithEvents lblExtTypeEng As System.Windows.Forms.Label
    Friend WithEvents lblExtTypeTh As System.Windows.Forms.Label
    Friend WithEvents dgvExtType As System.Windows.Forms.DataGridView
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cRow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExtTypeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cExtTypeNameTh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cExtTypeNameEn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
