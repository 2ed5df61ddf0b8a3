<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class UcNOTCompareResource
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcNOTCompareResource))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAll = New System.Windows.Forms.CheckBox()
        Me.dgvCompareResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colprio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLISTS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTENDDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqtid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnExpand = New System.Windows.Forms.Button()
        Me.GroupBox23.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCompareResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSave.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox23.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox23, "GroupBox23")
        Me.GroupBox23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbAll)
        Me.Panel1.Controls.Add(Me.dgvCompareResource)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAll
        '
        resources.ApplyResources(Me.ckbAll, "ckbAll")
        Me.ckbAll.Name = "ckbAll"
        Me.ckbAll.UseVisualStyleBackColor = True
        '
        'dgvCompareResource
        '
        Me.dgvCompareResource.AllowUserToAddRows = False
        Me.dgvCompareResource.AllowUserToDeleteRows = False
        Me.dgvCompareResource.AllowUserToOrderColumns = True
        Me.dgvCompareResource.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCompareResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompareResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvCompareResource.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCompareResource.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvCompareResource, "dgvCompareResource")
        Me.dgvCompareResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompareResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNO, Me.Colprio, Me.ColLISTS, Me.ColISBN, Me.ColQTENDDATE, Me.ColQTY, Me.Colacqbibid, Me.Colqtid})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResource.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCompareResource.MultiSelect = False
        Me.dgvCompareResource.Name = "dgvCompareResource"
        Me.dgvCompareResource.ReadOnly = True
        Me.dgvCompareResource.RowHeadersVisible = False
        Me.dgvCompareResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        Me.ColCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle4.NullValue = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCheck.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNO
        '
        Me.ColNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNO.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColNO.Frozen = True
        resources.ApplyResources(Me.ColNO, "ColNO")
        Me.ColNO.Name = "ColNO"
        Me.ColNO.ReadOnly = True
        '
        'Colprio
        '
        Me.Colprio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colprio.DataPropertyName = "prioname"
        resources.ApplyResources(Me.Colprio, "Colprio")
        Me.Colprio.Name = "Colprio"
        Me.Colprio.ReadOnly = True
        '
        'ColLISTS
        '
        Me.ColLISTS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColLISTS.DataPropertyName = "LISTS"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLISTS.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColLISTS, "ColLISTS")
        Me.ColLISTS.Name = "ColLISTS"
        Me.ColLISTS.ReadOnly = True
        '
        'ColISBN
        '
        Me.ColISBN.DataPropertyName = "ISBN"
        resources.ApplyResources(Me.ColISBN, "ColISBN")
        Me.ColISBN.Name = "ColISBN"
        Me.ColISBN.ReadOnly = True
        '
        'ColQTENDDATE
        '
        Me.ColQTENDDATE.DataPropertyName = "QTENDDATE"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColQTENDDATE.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColQTENDDATE, "ColQTENDDATE")
        Me.ColQTENDDATE.Name = "ColQTENDDATE"
        Me.ColQTENDDATE.ReadOnly = True
        '
        'ColQTY
        '
        Me.ColQTY.DataPropertyName = "QTY"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColQTY.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColQTY, "ColQTY")
        Me.ColQTY.Name = "ColQTY"
        Me.ColQTY.ReadOnly = True
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        resources.ApplyResources(Me.Colacqbibid, "Colacqbibid")
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        '
        'Colqtid
        '
        resources.ApplyResources(Me.Colqtid, "Colqtid")
        Me.Colqtid.Name = "Colqtid"
        Me.Colqtid.ReadOnly = True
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
        Me.TableLayoutPanel1.Controls.Add(Me.btnEnd, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExpand, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnEnd
        '
        resources.ApplyResources(Me.btnEnd, "btnEnd")
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnExpand
        '
        resources.ApplyResources(Me.btnExpand, "btnExpand")
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.UseVisualStyleBackColor = True
        '
        'UcNOTCompareResource
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.GroupBox23)
        Me.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcNOTCompareResource"
        Me.GroupBox23.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvCompareResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCompareResource As System.Windows.Forms.DataGridView
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnExpand As System.Windows.Forms.Button
    Friend WithEvents ckbAll As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLISTS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTENDDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqtid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
