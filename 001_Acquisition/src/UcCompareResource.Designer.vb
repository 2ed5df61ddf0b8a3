<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcCompareResource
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcCompareResource))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvCompareResource = New System.Windows.Forms.DataGridView()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colprio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLISTS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColISBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTENDDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQuoQTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVDQTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvCompareResourceDetail = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colvdid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colvdname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coloffer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coltransfertime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbib = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.GroupBox23.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCompareResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvCompareResourceDetail, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.dgvCompareResource)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvCompareResource
        '
        Me.dgvCompareResource.AllowUserToAddRows = False
        Me.dgvCompareResource.AllowUserToDeleteRows = False
        Me.dgvCompareResource.AllowUserToOrderColumns = True
        Me.dgvCompareResource.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCompareResource.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCompareResource.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvCompareResource.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCompareResource.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResource.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvCompareResource, "dgvCompareResource")
        Me.dgvCompareResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompareResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNO, Me.Colprio, Me.ColLISTS, Me.ColISBN, Me.ColQTENDDATE, Me.ColQTY, Me.ColQuoQTY, Me.ColVDQTY, Me.Colacqbibid})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResource.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompareResource.MultiSelect = False
        Me.dgvCompareResource.Name = "dgvCompareResource"
        Me.dgvCompareResource.ReadOnly = True
        Me.dgvCompareResource.RowHeadersVisible = False
        Me.dgvCompareResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.NullValue = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCheck.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColCheck.Frozen = True
        resources.ApplyResources(Me.ColCheck, "ColCheck")
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.ReadOnly = True
        '
        'ColNO
        '
        Me.ColNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNO.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNO.Frozen = True
        resources.ApplyResources(Me.ColNO, "ColNO")
        Me.ColNO.Name = "ColNO"
        Me.ColNO.ReadOnly = True
        '
        'Colprio
        '
        Me.Colprio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colprio.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.Colprio, "Colprio")
        Me.Colprio.Name = "Colprio"
        Me.Colprio.ReadOnly = True
        '
        'ColLISTS
        '
        Me.ColLISTS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColLISTS.DataPropertyName = "LISTS"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLISTS.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColQTENDDATE.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColQTENDDATE, "ColQTENDDATE")
        Me.ColQTENDDATE.Name = "ColQTENDDATE"
        Me.ColQTENDDATE.ReadOnly = True
        '
        'ColQTY
        '
        Me.ColQTY.DataPropertyName = "QTY"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColQTY.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColQTY, "ColQTY")
        Me.ColQTY.Name = "ColQTY"
        Me.ColQTY.ReadOnly = True
        '
        'ColQuoQTY
        '
        Me.ColQuoQTY.DataPropertyName = "quantity"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColQuoQTY.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColQuoQTY, "ColQuoQTY")
        Me.ColQuoQTY.Name = "ColQuoQTY"
        Me.ColQuoQTY.ReadOnly = True
        '
        'ColVDQTY
        '
        Me.ColVDQTY.DataPropertyName = "VDQTY"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColVDQTY.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColVDQTY, "ColVDQTY")
        Me.ColVDQTY.Name = "ColVDQTY"
        Me.ColVDQTY.ReadOnly = True
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        resources.ApplyResources(Me.Colacqbibid, "Colacqbibid")
        Me.Colacqbibid.Name = "Colacqbibid"
        Me.Colacqbibid.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvCompareResourceDetail)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvCompareResourceDetail
        '
        Me.dgvCompareResourceDetail.AllowUserToAddRows = False
        Me.dgvCompareResourceDetail.AllowUserToDeleteRows = False
        Me.dgvCompareResourceDetail.AllowUserToOrderColumns = True
        Me.dgvCompareResourceDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvCompareResourceDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvCompareResourceDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvCompareResourceDetail.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCompareResourceDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgvCompareResourceDetail.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResourceDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.dgvCompareResourceDetail, "dgvCompareResourceDetail")
        Me.dgvCompareResourceDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompareResourceDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23, Me.Colvdid, Me.Colvdname, Me.colprice, Me.coldiscount, Me.coloffer, Me.DataGridViewTextBoxColumn28, Me.coltransfertime, Me.DataGridViewTextBoxColumn34, Me.Colacqbib})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResourceDetail.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvCompareResourceDetail.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvCompareResourceDetail.MultiSelect = False
        Me.dgvCompareResourceDetail.Name = "dgvCompareResourceDetail"
        Me.dgvCompareResourceDetail.RowHeadersVisible = False
        Me.dgvCompareResourceDetail.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCompareResourceDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompareResourceDetail.ShowCellErrors = False
        Me.dgvCompareResourceDetail.ShowRowErrors = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = Nothing
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'Colvdid
        '
        Me.Colvdid.DataPropertyName = "vdid"
        resources.ApplyResources(Me.Colvdid, "Colvdid")
        Me.Colvdid.Name = "Colvdid"
        '
        'Colvdname
        '
        Me.Colvdname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Colvdname.DataPropertyName = "vdname"
        Me.Colvdname.FillWeight = 10.0!
        resources.ApplyResources(Me.Colvdname, "Colvdname")
        Me.Colvdname.Name = "Colvdname"
        Me.Colvdname.ReadOnly = True
        '
        'colprice
        '
        Me.colprice.DataPropertyName = "price"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0.00"
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colprice.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.colprice, "colprice")
        Me.colprice.Name = "colprice"
        Me.colprice.ReadOnly = True
        '
        'coldiscount
        '
        Me.coldiscount.DataPropertyName = "Discount"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0.00"
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.coldiscount.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.coldiscount, "coldiscount")
        Me.coldiscount.Name = "coldiscount"
        Me.coldiscount.ReadOnly = True
        '
        'coloffer
        '
        Me.coloffer.DataPropertyName = "offer"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0.00"
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.coloffer.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.coloffer, "coloffer")
        Me.coloffer.Name = "coloffer"
        Me.coloffer.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "quantity"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = "0"
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'coltransfertime
        '
        Me.coltransfertime.DataPropertyName = "transfertime"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = "0"
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.coltransfertime.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.coltransfertime, "coltransfertime")
        Me.coltransfertime.Name = "coltransfertime"
        Me.coltransfertime.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "priceuntil"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn34, "DataGridViewTextBoxColumn34")
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        '
        'Colacqbib
        '
        Me.Colacqbib.DataPropertyName = "acqbibid"
        resources.ApplyResources(Me.Colacqbib, "Colacqbib")
        Me.Colacqbib.Name = "Colacqbib"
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
        Me.TableLayoutPanel1.Controls.Add(Me.btnEnd, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnEnd
        '
        resources.ApplyResources(Me.btnEnd, "btnEnd")
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'UcCompareResource
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.GroupBox23)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcCompareResource"
        Me.GroupBox23.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvCompareResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvCompareResourceDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCompareResource As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCompareResourceDetail As System.Windows.Forms.DataGridView
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLISTS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTENDDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuoQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colvdid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colvdname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coloffer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltransfertime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbib As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
