<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPTImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPTImport))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlViewData = New System.Windows.Forms.Panel()
        Me.dgvDataImport = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbclear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveImportResult = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDupImport = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNewImport = New System.Windows.Forms.Label()
        Me.txtDupImport = New System.Windows.Forms.TextBox()
        Me.btnCancelList = New System.Windows.Forms.PictureBox()
        Me.txtCancelImport = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbSuccessImport = New System.Windows.Forms.Label()
        Me.txtsuccessImport = New System.Windows.Forms.TextBox()
        Me.btnSuccessList = New System.Windows.Forms.PictureBox()
        Me.lblErrImport = New System.Windows.Forms.Label()
        Me.txtErrImport = New System.Windows.Forms.TextBox()
        Me.btnFailedList = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNewImport = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.lbresult = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblrecord2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotaltoimp = New System.Windows.Forms.TextBox()
        Me.lblrecord4 = New System.Windows.Forms.Label()
        Me.lblCancelImport = New System.Windows.Forms.Label()
        Me.lblTatal = New System.Windows.Forms.Label()
        Me.txttotal = New System.Windows.Forms.TextBox()
        Me.txtCancelBefImport = New System.Windows.Forms.TextBox()
        Me.btnCancelBefImport = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnsetting = New System.Windows.Forms.Button()
        Me.ptbHelp = New System.Windows.Forms.PictureBox()
        Me.lblFileAccept = New System.Windows.Forms.Label()
        Me.btnEx = New System.Windows.Forms.Button()
        Me.txtSelectFile = New System.Windows.Forms.TextBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboPTGroup = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BGImport = New System.ComponentModel.BackgroundWorker()
        Me.BGExport = New System.ComponentModel.BackgroundWorker()
        Me.DlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.pnlViewData.SuspendLayout
        CType(Me.dgvDataImport,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ToolStrip1.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        CType(Me.btnCancelList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btnSuccessList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btnFailedList,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel3.SuspendLayout
        Me.pnlDetail.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.TableLayoutPanel1.SuspendLayout
        CType(Me.btnCancelBefImport,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel5.SuspendLayout
        Me.GroupBox2.SuspendLayout
        CType(Me.ptbHelp,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBox3.SuspendLayout
        Me.SuspendLayout
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.pnlViewData)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'pnlViewData
        '
        resources.ApplyResources(Me.pnlViewData, "pnlViewData")
        Me.pnlViewData.Controls.Add(Me.dgvDataImport)
        Me.pnlViewData.Name = "pnlViewData"
        Me.ToolTip1.SetToolTip(Me.pnlViewData, resources.GetString("pnlViewData.ToolTip"))
        '
        'dgvDataImport
        '
        resources.ApplyResources(Me.dgvDataImport, "dgvDataImport")
        Me.dgvDataImport.AllowUserToAddRows = false
        Me.dgvDataImport.AllowUserToDeleteRows = false
        Me.dgvDataImport.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvDataImport.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDataImport.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvDataImport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataImport.Name = "dgvDataImport"
        Me.dgvDataImport.RowHeadersVisible = false
        Me.dgvDataImport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvDataImport, resources.GetString("dgvDataImport.ToolTip"))
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImport, Me.tsbclear, Me.ToolStripSeparator2, Me.tsbSaveImportResult, Me.tsbCancel})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'tsbImport
        '
        resources.ApplyResources(Me.tsbImport, "tsbImport")
        Me.tsbImport.Image = My.Resources.Resources.Import24
        Me.tsbImport.Name = "tsbImport"
        '
        'tsbclear
        '
        resources.ApplyResources(Me.tsbclear, "tsbclear")
        Me.tsbclear.Image = My.Resources.Resources.FormClear
        Me.tsbclear.Name = "tsbclear"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tsbSaveImportResult
        '
        resources.ApplyResources(Me.tsbSaveImportResult, "tsbSaveImportResult")
        Me.tsbSaveImportResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveImportResult.Name = "tsbSaveImportResult"
        '
        'tsbCancel
        '
        resources.ApplyResources(Me.tsbCancel, "tsbCancel")
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCancel.Name = "tsbCancel"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Controls.Add(Me.Panel3)
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = false
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblDupImport, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNewImport, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDupImport, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancelList, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCancelImport, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbSuccessImport, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtsuccessImport, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSuccessList, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblErrImport, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtErrImport, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnFailedList, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtNewImport, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel2, resources.GetString("TableLayoutPanel2.ToolTip"))
        '
        'lblDupImport
        '
        resources.ApplyResources(Me.lblDupImport, "lblDupImport")
        Me.lblDupImport.Name = "lblDupImport"
        Me.ToolTip1.SetToolTip(Me.lblDupImport, resources.GetString("lblDupImport.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'lblNewImport
        '
        resources.ApplyResources(Me.lblNewImport, "lblNewImport")
        Me.lblNewImport.Name = "lblNewImport"
        Me.ToolTip1.SetToolTip(Me.lblNewImport, resources.GetString("lblNewImport.ToolTip"))
        '
        'txtDupImport
        '
        resources.ApplyResources(Me.txtDupImport, "txtDupImport")
        Me.txtDupImport.Name = "txtDupImport"
        Me.txtDupImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtDupImport, resources.GetString("txtDupImport.ToolTip"))
        '
        'btnCancelList
        '
        resources.ApplyResources(Me.btnCancelList, "btnCancelList")
        Me.btnCancelList.Image = My.Resources.Resources.Save24
        Me.btnCancelList.Name = "btnCancelList"
        Me.btnCancelList.TabStop = false
        Me.ToolTip1.SetToolTip(Me.btnCancelList, resources.GetString("btnCancelList.ToolTip"))
        '
        'txtCancelImport
        '
        resources.ApplyResources(Me.txtCancelImport, "txtCancelImport")
        Me.txtCancelImport.Name = "txtCancelImport"
        Me.txtCancelImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtCancelImport, resources.GetString("txtCancelImport.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'lbSuccessImport
        '
        resources.ApplyResources(Me.lbSuccessImport, "lbSuccessImport")
        Me.lbSuccessImport.Name = "lbSuccessImport"
        Me.ToolTip1.SetToolTip(Me.lbSuccessImport, resources.GetString("lbSuccessImport.ToolTip"))
        '
        'txtsuccessImport
        '
        resources.ApplyResources(Me.txtsuccessImport, "txtsuccessImport")
        Me.txtsuccessImport.Name = "txtsuccessImport"
        Me.txtsuccessImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtsuccessImport, resources.GetString("txtsuccessImport.ToolTip"))
        '
        'btnSuccessList
        '
        resources.ApplyResources(Me.btnSuccessList, "btnSuccessList")
        Me.btnSuccessList.Image = My.Resources.Resources.Save24
        Me.btnSuccessList.Name = "btnSuccessList"
        Me.btnSuccessList.TabStop = false
        Me.ToolTip1.SetToolTip(Me.btnSuccessList, resources.GetString("btnSuccessList.ToolTip"))
        '
        'lblErrImport
        '
        resources.ApplyResources(Me.lblErrImport, "lblErrImport")
        Me.lblErrImport.Name = "lblErrImport"
        Me.ToolTip1.SetToolTip(Me.lblErrImport, resources.GetString("lblErrImport.ToolTip"))
        '
        'txtErrImport
        '
        resources.ApplyResources(Me.txtErrImport, "txtErrImport")
        Me.txtErrImport.Name = "txtErrImport"
        Me.txtErrImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtErrImport, resources.GetString("txtErrImport.ToolTip"))
        '
        'btnFailedList
        '
        resources.ApplyResources(Me.btnFailedList, "btnFailedList")
        Me.btnFailedList.Image = My.Resources.Resources.Save24
        Me.btnFailedList.Name = "btnFailedList"
        Me.btnFailedList.TabStop = false
        Me.ToolTip1.SetToolTip(Me.btnFailedList, resources.GetString("btnFailedList.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'txtNewImport
        '
        resources.ApplyResources(Me.txtNewImport, "txtNewImport")
        Me.txtNewImport.Name = "txtNewImport"
        Me.txtNewImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtNewImport, resources.GetString("txtNewImport.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.pnlDetail)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'pnlDetail
        '
        resources.ApplyResources(Me.pnlDetail, "pnlDetail")
        Me.pnlDetail.Controls.Add(Me.lbresult)
        Me.pnlDetail.Name = "pnlDetail"
        Me.ToolTip1.SetToolTip(Me.pnlDetail, resources.GetString("pnlDetail.ToolTip"))
        '
        'lbresult
        '
        resources.ApplyResources(Me.lbresult, "lbresult")
        Me.lbresult.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lbresult.Name = "lbresult"
        Me.ToolTip1.SetToolTip(Me.lbresult, resources.GetString("lbresult.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblrecord2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTotaltoimp, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblrecord4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCancelImport, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTatal, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotal, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCancelBefImport, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancelBefImport, 3, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'lblrecord2
        '
        resources.ApplyResources(Me.lblrecord2, "lblrecord2")
        Me.lblrecord2.Name = "lblrecord2"
        Me.ToolTip1.SetToolTip(Me.lblrecord2, resources.GetString("lblrecord2.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'txtTotaltoimp
        '
        resources.ApplyResources(Me.txtTotaltoimp, "txtTotaltoimp")
        Me.txtTotaltoimp.Name = "txtTotaltoimp"
        Me.txtTotaltoimp.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtTotaltoimp, resources.GetString("txtTotaltoimp.ToolTip"))
        '
        'lblrecord4
        '
        resources.ApplyResources(Me.lblrecord4, "lblrecord4")
        Me.lblrecord4.Name = "lblrecord4"
        Me.ToolTip1.SetToolTip(Me.lblrecord4, resources.GetString("lblrecord4.ToolTip"))
        '
        'lblCancelImport
        '
        resources.ApplyResources(Me.lblCancelImport, "lblCancelImport")
        Me.lblCancelImport.Name = "lblCancelImport"
        Me.ToolTip1.SetToolTip(Me.lblCancelImport, resources.GetString("lblCancelImport.ToolTip"))
        '
        'lblTatal
        '
        resources.ApplyResources(Me.lblTatal, "lblTatal")
        Me.lblTatal.Name = "lblTatal"
        Me.ToolTip1.SetToolTip(Me.lblTatal, resources.GetString("lblTatal.ToolTip"))
        '
        'txttotal
        '
        resources.ApplyResources(Me.txttotal, "txttotal")
        Me.txttotal.Name = "txttotal"
        Me.txttotal.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txttotal, resources.GetString("txttotal.ToolTip"))
        '
        'txtCancelBefImport
        '
        resources.ApplyResources(Me.txtCancelBefImport, "txtCancelBefImport")
        Me.txtCancelBefImport.Name = "txtCancelBefImport"
        Me.txtCancelBefImport.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtCancelBefImport, resources.GetString("txtCancelBefImport.ToolTip"))
        '
        'btnCancelBefImport
        '
        resources.ApplyResources(Me.btnCancelBefImport, "btnCancelBefImport")
        Me.btnCancelBefImport.Image = My.Resources.Resources.Save24
        Me.btnCancelBefImport.Name = "btnCancelBefImport"
        Me.btnCancelBefImport.TabStop = false
        Me.ToolTip1.SetToolTip(Me.btnCancelBefImport, resources.GetString("btnCancelBefImport.ToolTip"))
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.GroupBox3)
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.btnsetting)
        Me.GroupBox2.Controls.Add(Me.ptbHelp)
        Me.GroupBox2.Controls.Add(Me.lblFileAccept)
        Me.GroupBox2.Controls.Add(Me.btnEx)
        Me.GroupBox2.Controls.Add(Me.txtSelectFile)
        Me.GroupBox2.Controls.Add(Me.lblResult)
        Me.GroupBox2.Controls.Add(Me.btnBrowse)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = false
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'btnsetting
        '
        resources.ApplyResources(Me.btnsetting, "btnsetting")
        Me.btnsetting.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnsetting.Image = My.Resources.Resources.Config24
        Me.btnsetting.Name = "btnsetting"
        Me.ToolTip1.SetToolTip(Me.btnsetting, resources.GetString("btnsetting.ToolTip"))
        Me.btnsetting.UseVisualStyleBackColor = true
        '
        'ptbHelp
        '
        resources.ApplyResources(Me.ptbHelp, "ptbHelp")
        Me.ptbHelp.BackColor = System.Drawing.Color.Transparent
        Me.ptbHelp.BackgroundImage = My.Resources.Resources.Help32
        Me.ptbHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptbHelp.Name = "ptbHelp"
        Me.ptbHelp.TabStop = false
        Me.ToolTip1.SetToolTip(Me.ptbHelp, resources.GetString("ptbHelp.ToolTip"))
        '
        'lblFileAccept
        '
        resources.ApplyResources(Me.lblFileAccept, "lblFileAccept")
        Me.lblFileAccept.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblFileAccept.Name = "lblFileAccept"
        Me.ToolTip1.SetToolTip(Me.lblFileAccept, resources.GetString("lblFileAccept.ToolTip"))
        '
        'btnEx
        '
        resources.ApplyResources(Me.btnEx, "btnEx")
        Me.btnEx.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnEx.Image = My.Resources.Resources.Download24
        Me.btnEx.Name = "btnEx"
        Me.ToolTip1.SetToolTip(Me.btnEx, resources.GetString("btnEx.ToolTip"))
        Me.btnEx.UseVisualStyleBackColor = true
        '
        'txtSelectFile
        '
        resources.ApplyResources(Me.txtSelectFile, "txtSelectFile")
        Me.txtSelectFile.Name = "txtSelectFile"
        Me.txtSelectFile.ReadOnly = true
        Me.ToolTip1.SetToolTip(Me.txtSelectFile, resources.GetString("txtSelectFile.ToolTip"))
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.ForeColor = System.Drawing.Color.Red
        Me.lblResult.Name = "lblResult"
        Me.ToolTip1.SetToolTip(Me.lblResult, resources.GetString("lblResult.ToolTip"))
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnBrowse.Image = My.Resources.Resources.Open24
        Me.btnBrowse.Name = "btnBrowse"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, resources.GetString("btnBrowse.ToolTip"))
        Me.btnBrowse.UseVisualStyleBackColor = true
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.cboPTGroup)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = false
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'cboPTGroup
        '
        resources.ApplyResources(Me.cboPTGroup, "cboPTGroup")
        Me.cboPTGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPTGroup.FormattingEnabled = true
        Me.cboPTGroup.Name = "cboPTGroup"
        Me.ToolTip1.SetToolTip(Me.cboPTGroup, resources.GetString("cboPTGroup.ToolTip"))
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = true
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = true
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'BGImport
        '
        '
        'BGExport
        '
        '
        'DlgSaveFile
        '
        resources.ApplyResources(Me.DlgSaveFile, "DlgSaveFile")
        '
        'FrmPTImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmPTImport"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.pnlViewData.ResumeLayout(false)
        CType(Me.dgvDataImport,System.ComponentModel.ISupportInitialize).EndInit
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.Panel4.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel2.PerformLayout
        CType(Me.btnCancelList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btnSuccessList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btnFailedList,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel3.ResumeLayout(false)
        Me.pnlDetail.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        CType(Me.btnCancelBefImport,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel5.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        CType(Me.ptbHelp,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox3.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblrecord2 As System.Windows.Forms.Label
    Friend WithEvents lblTatal As System.Windows.Forms.Label
    Friend WithEvents lblNewImport As System.Windows.Forms.Label
    Friend WithEvents btnEx As System.Windows.Forms.Button
    Friend WithEvents cboPTGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtSelectFile As System.Windows.Forms.TextBox
    Friend WithEvents lblDupImport As System.Windows.Forms.Label
    Friend WithEvents txtNewImport As System.Windows.Forms.TextBox
    Friend WithEvents txtTotaltoimp As System.Windows.Forms.TextBox
    Friend WithEvents txtDupImport As System.Windows.Forms.TextBox
    Friend WithEvents lblErrImport As System.Windows.Forms.Label
    Friend WithEvents txtErrImport As System.Windows.Forms.TextBox
    Friend WithEvents lblrecord4 As System.Windows.Forms.Label
    Friend WithEvents txtCancelImport As System.Windows.Forms.TextBox
    Friend WithEvents lblCancelImport As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblFileAccept As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveImportResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbclear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ptbHelp As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlViewData As System.Windows.Forms.Panel
    Friend WithEvents dgvDataImport As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbresult As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbSuccessImport As System.Windows.Forms.Label
    Friend WithEvents txtsuccessImport As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSuccessList As System.Windows.Forms.PictureBox
    Friend WithEvents btnFailedList As System.Windows.Forms.PictureBox
    Friend WithEvents BGImport As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCancelList As System.Windows.Forms.PictureBox
    Friend WithEvents BGExport As System.ComponentModel.BackgroundWorker
    Friend WithEvents DlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnsetting As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCancelBefImport As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnCancelBefImport As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
