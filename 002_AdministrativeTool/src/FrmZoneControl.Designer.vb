<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZoneControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZoneControl))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.dgvZone = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColView = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDel = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColZID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRemove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.dgvZone)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnDel, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbLocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAdd, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnDel
        '
        resources.ApplyResources(Me.btnDel, "btnDel")
        Me.btnDel.Name = "btnDel"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'cmbLocation
        '
        resources.ApplyResources(Me.cmbLocation, "cmbLocation")
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Name = "cmbLocation"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'dgvZone
        '
        resources.ApplyResources(Me.dgvZone, "dgvZone")
        Me.dgvZone.AllowUserToAddRows = False
        Me.dgvZone.AllowUserToDeleteRows = False
        Me.dgvZone.AllowUserToResizeColumns = False
        Me.dgvZone.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvZone.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvZone.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvZone.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColName, Me.ColDesc, Me.ColLocation, Me.ColView, Me.ColEdit, Me.ColDel, Me.ColZID, Me.ColRemove, Me.ColLID})
        Me.dgvZone.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvZone.Name = "dgvZone"
        Me.dgvZone.RowHeadersVisible = False
        Me.dgvZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZone.ShowCellToolTips = False
        '
        'ColChk
        '
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'ColDesc
        '
        Me.ColDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDesc.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColDesc, "ColDesc")
        Me.ColDesc.Name = "ColDesc"
        Me.ColDesc.ReadOnly = True
        '
        'ColLocation
        '
        Me.ColLocation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColLocation, "ColLocation")
        Me.ColLocation.Name = "ColLocation"
        Me.ColLocation.ReadOnly = True
        '
        'ColView
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = resources.GetObject("DataGridViewCellStyle16.NullValue")
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        Me.ColView.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColView, "ColView")
        Me.ColView.Image = CType(resources.GetObject("ColView.Image"), System.Drawing.Image)
        Me.ColView.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColView.Name = "ColView"
        '
        'ColEdit
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = resources.GetObject("DataGridViewCellStyle17.NullValue")
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(2)
        Me.ColEdit.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColEdit, "ColEdit")
        Me.ColEdit.Image = CType(resources.GetObject("ColEdit.Image"), System.Drawing.Image)
        Me.ColEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColEdit.Name = "ColEdit"
        '
        'ColDel
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = resources.GetObject("DataGridViewCellStyle18.NullValue")
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        Me.ColDel.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColDel, "ColDel")
        Me.ColDel.Image = CType(resources.GetObject("ColDel.Image"), System.Drawing.Image)
        Me.ColDel.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.ColDel.Name = "ColDel"
        '
        'ColZID
        '
        resources.ApplyResources(Me.ColZID, "ColZID")
        Me.ColZID.Name = "ColZID"
        '
        'ColRemove
        '
        resources.ApplyResources(Me.ColRemove, "ColRemove")
        Me.ColRemove.Name = "ColRemove"
        '
        'ColLID
        '
        resources.ApplyResources(Me.ColLID, "ColLID")
        Me.ColLID.Name = "ColLID"
        '
        'FrmZoneControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmZoneControl"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvZone As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColView As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColEdit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColDel As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColZID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRemove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
