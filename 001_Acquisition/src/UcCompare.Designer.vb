<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcCompare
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcCompare))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.Colprip = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.ColDNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colvdid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colvdname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coldiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coloffer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqtyitem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltransfertime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpriceuntil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqtid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.dgvCompareResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck, Me.ColNO, Me.Colprip, Me.ColLISTS, Me.ColISBN, Me.ColQTENDDATE, Me.ColQTY, Me.ColQuoQTY, Me.ColVDQTY, Me.Colacqbibid})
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
        'Colprip
        '
        Me.Colprip.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colprip.DataPropertyName = "PRIONAME"
        resources.ApplyResources(Me.Colprip, "Colprip")
        Me.Colprip.Name = "Colprip"
        Me.Colprip.ReadOnly = True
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
        Me.dgvCompareResourceDetail.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dgvCompareResourceDetail.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCompareResourceDetail.BackgroundColor = System.Drawing.Color.White
        Me.dgvCompareResourceDetail.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompareResourceDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.dgvCompareResourceDetail, "dgvCompareResourceDetail")
        Me.dgvCompareResourceDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompareResourceDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDNo, Me.Colvdid, Me.Colvdname, Me.Colprice, Me.Coldiscount, Me.Coloffer, Me.Colquantity, Me.Colqtyitem, Me.Coltransfertime, Me.Colpriceuntil, Me.Colacqbibid2, Me.Colqtid})
        Me.dgvCompareResourceDetail.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvCompareResourceDetail.MultiSelect = False
        Me.dgvCompareResourceDetail.Name = "dgvCompareResourceDetail"
        Me.dgvCompareResourceDetail.RowHeadersVisible = False
        Me.dgvCompareResourceDetail.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCompareResourceDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCompareResourceDetail.ShowCellErrors = False
        Me.dgvCompareResourceDetail.ShowRowErrors = False
        '
        'ColDNo
        '
        Me.ColDNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ColDNo.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColDNo.Frozen = True
        resources.ApplyResources(Me.ColDNo, "ColDNo")
        Me.ColDNo.Name = "ColDNo"
        Me.ColDNo.ReadOnly = True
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Colvdname.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Colvdname, "Colvdname")
        Me.Colvdname.Name = "Colvdname"
        Me.Colvdname.ReadOnly = True
        '
        'Colprice
        '
        Me.Colprice.DataPropertyName = "price"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0.00"
        Me.Colprice.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Colprice, "Colprice")
        Me.Colprice.Name = "Colprice"
        Me.Colprice.ReadOnly = True
        '
        'Coldiscount
        '
        Me.Coldiscount.DataPropertyName = "discount"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0.00"
        Me.Coldiscount.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Coldiscount, "Coldiscount")
        Me.Coldiscount.Name = "Coldiscount"
        Me.Coldiscount.ReadOnly = True
        '
        'Coloffer
        '
        Me.Coloffer.DataPropertyName = "Offer"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0.00"
        Me.Coloffer.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Coloffer, "Coloffer")
        Me.Coloffer.Name = "Coloffer"
        Me.Coloffer.ReadOnly = True
        '
        'Colquantity
        '
        Me.Colquantity.DataPropertyName = "quantity"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N0"
        DataGridViewCellStyle17.NullValue = "0"
        Me.Colquantity.DefaultCellStyle = DataGridViewCellStyle17
        Me.Colquantity.FillWeight = 10.0!
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        Me.Colquantity.ReadOnly = True
        '
        'Colqtyitem
        '
        Me.Colqtyitem.DataPropertyName = "qtyitem"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = "0"
        Me.Colqtyitem.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Colqtyitem, "Colqtyitem")
        Me.Colqtyitem.Name = "Colqtyitem"
        '
        'Coltransfertime
        '
        Me.Coltransfertime.DataPropertyName = "transfertime"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = "0"
        Me.Coltransfertime.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Coltransfertime, "Coltransfertime")
        Me.Coltransfertime.Name = "Coltransfertime"
        Me.Coltransfertime.ReadOnly = True
        '
        'Colpriceuntil
        '
        Me.Colpriceuntil.DataPropertyName = "priceuntil"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colpriceuntil.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Colpriceuntil, "Colpriceuntil")
        Me.Colpriceuntil.Name = "Colpriceuntil"
        Me.Colpriceuntil.ReadOnly = True
        '
        'Colacqbibid2
        '
        resources.ApplyResources(Me.Colacqbibid2, "Colacqbibid2")
        Me.Colacqbibid2.Name = "Colacqbibid2"
        '
        'Colqtid
        '
        resources.ApplyResources(Me.Colqtid, "Colqtid")
        Me.Colqtid.Name = "Colqtid"
        '
        'pnlSave
        '
        Me.pnlSave.Controls.Add(Me.Label1)
        Me.pnlSave.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlSave, "pnlSave")
        Me.pnlSave.Name = "pnlSave"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnEdit, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'UcCompare
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.GroupBox23)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me, "$this")
        Me.Name = "UcCompare"
        Me.GroupBox23.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvCompareResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvCompareResourceDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSave.ResumeLayout(False)
        Me.pnlSave.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        ' Laid out now: under Mono nothing else lays out this undocked table, and Save stayed under Edit.
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCompareResource As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dgvCompareResourceDetail As System.Windows.Forms.DataGridView
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLISTS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColISBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTENDDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQuoQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVDQTY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColDNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colvdid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colvdname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coldiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coloffer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqtyitem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltransfertime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpriceuntil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqtid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
