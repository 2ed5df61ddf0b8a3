<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgClearBorrowing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgClearBorrowing))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grbBorrow = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.Colcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collendername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colborrowername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colboramount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colborrower = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblamount = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbBorrow.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDetail.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbBorrow)
        Me.pnlBackground.Controls.Add(Me.grbDetail)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grbBorrow
        '
        Me.grbBorrow.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.grbBorrow, "grbBorrow")
        Me.grbBorrow.Name = "grbBorrow"
        Me.grbBorrow.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ckbAll)
        Me.Panel2.Controls.Add(Me.dgvBorrow)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvBorrow
        '
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToOrderColumns = True
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colcheck, Me.Colno, Me.Collendername, Me.Colborrowername, Me.Colboramount, Me.Colpay, Me.Colborrower, Me.Collender})
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'Colcheck
        '
        resources.ApplyResources(Me.Colcheck, "Colcheck")
        Me.Colcheck.Name = "Colcheck"
        '
        'Colno
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colno.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Colno, "Colno")
        Me.Colno.Name = "Colno"
        '
        'Collendername
        '
        Me.Collendername.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Collendername, "Collendername")
        Me.Collendername.Name = "Collendername"
        Me.Collendername.ReadOnly = True
        '
        'Colborrowername
        '
        resources.ApplyResources(Me.Colborrowername, "Colborrowername")
        Me.Colborrowername.Name = "Colborrowername"
        '
        'Colboramount
        '
        Me.Colboramount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colboramount.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Colboramount, "Colboramount")
        Me.Colboramount.Name = "Colboramount"
        '
        'Colpay
        '
        Me.Colpay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        Me.Colpay.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Colpay, "Colpay")
        Me.Colpay.Name = "Colpay"
        '
        'Colborrower
        '
        resources.ApplyResources(Me.Colborrower, "Colborrower")
        Me.Colborrower.Name = "Colborrower"
        '
        'Collender
        '
        resources.ApplyResources(Me.Collender, "Collender")
        Me.Collender.Name = "Collender"
        '
        'grbDetail
        '
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel1)
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblname, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblamount, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblname
        '
        resources.ApplyResources(Me.lblname, "lblname")
        Me.lblname.Name = "lblname"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblamount
        '
        resources.ApplyResources(Me.lblamount, "lblamount")
        Me.lblamount.Name = "lblamount"
        '
        'DlgClearBorrowing
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DlgClearBorrowing"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grbBorrow.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grbBorrow As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblamount As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Colcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Colno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collendername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colborrowername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colboramount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colborrower As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collender As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
