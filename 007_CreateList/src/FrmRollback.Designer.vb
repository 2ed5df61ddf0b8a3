<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRollback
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRollback))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tprecord = New System.Windows.Forms.TabPage()
        Me.pnlReviewFile = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvGBTransac = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbtime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbview = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colgbid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tscRvf = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscCrlType = New System.Windows.Forms.ToolStripComboBox()
        Me.tstfieldSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbRvfSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewGBData = New System.Windows.Forms.ToolStripButton()
        Me.tsbrefresh = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvRbRecords = New System.Windows.Forms.DataGridView()
        Me.colrbchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colrbno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collinkid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBeforeRollback = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAfterRollback = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.lblRvfTotal = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtgbField = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtgbcmd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtgbdate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtgbtime = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblFailure = New System.Windows.Forms.Label()
        Me.lblSuccess = New System.Windows.Forms.Label()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.tpresult = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvSuccess = New System.Windows.Forms.DataGridView()
        Me.ColSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvFailure = New System.Windows.Forms.DataGridView()
        Me.colFno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblrFailure = New System.Windows.Forms.Label()
        Me.lblrSuccess = New System.Windows.Forms.Label()
        Me.lblrtotal = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlBackground.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tprecord.SuspendLayout()
        Me.pnlReviewFile.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvGBTransac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tscRvf.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvRbRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tpresult.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvSuccess, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvFailure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tprecord)
        Me.TabControl1.Controls.Add(Me.tpresult)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tprecord
        '
        Me.tprecord.Controls.Add(Me.pnlReviewFile)
        resources.ApplyResources(Me.tprecord, "tprecord")
        Me.tprecord.Name = "tprecord"
        Me.tprecord.UseVisualStyleBackColor = True
        '
        'pnlReviewFile
        '
        Me.pnlReviewFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReviewFile.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.pnlReviewFile, "pnlReviewFile")
        Me.pnlReviewFile.Name = "pnlReviewFile"
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvGBTransac)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tscRvf)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox2)
        '
        'dgvGBTransac
        '
        Me.dgvGBTransac.AllowUserToAddRows = False
        Me.dgvGBTransac.AllowUserToDeleteRows = False
        Me.dgvGBTransac.AllowUserToResizeColumns = False
        Me.dgvGBTransac.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvGBTransac.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGBTransac.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvGBTransac.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGBTransac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGBTransac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGBTransac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.colgbdate, Me.colgbtime, Me.colgbField, Me.colgbAction, Me.colgbview, Me.Column1, Me.colgbid})
        resources.ApplyResources(Me.dgvGBTransac, "dgvGBTransac")
        Me.dgvGBTransac.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvGBTransac.MultiSelect = False
        Me.dgvGBTransac.Name = "dgvGBTransac"
        Me.dgvGBTransac.RowHeadersVisible = False
        Me.dgvGBTransac.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colgbdate
        '
        resources.ApplyResources(Me.colgbdate, "colgbdate")
        Me.colgbdate.Name = "colgbdate"
        '
        'colgbtime
        '
        resources.ApplyResources(Me.colgbtime, "colgbtime")
        Me.colgbtime.Name = "colgbtime"
        '
        'colgbField
        '
        resources.ApplyResources(Me.colgbField, "colgbField")
        Me.colgbField.Name = "colgbField"
        '
        'colgbAction
        '
        resources.ApplyResources(Me.colgbAction, "colgbAction")
        Me.colgbAction.Name = "colgbAction"
        '
        'colgbview
        '
        resources.ApplyResources(Me.colgbview, "colgbview")
        Me.colgbview.Image = My.Resources.Resources.ViewCard16
        Me.colgbview.Name = "colgbview"
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colgbid
        '
        resources.ApplyResources(Me.colgbid, "colgbid")
        Me.colgbid.Name = "colgbid"
        '
        'tscRvf
        '
        resources.ApplyResources(Me.tscRvf, "tscRvf")
        Me.tscRvf.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tscRvf.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tscRvf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tscCrlType, Me.tstfieldSearch, Me.tsbRvfSearch, Me.ToolStripSeparator1, Me.tsbViewGBData, Me.tsbrefresh})
        Me.tscRvf.Name = "tscRvf"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'tscCrlType
        '
        Me.tscCrlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.tscCrlType, "tscCrlType")
        Me.tscCrlType.Name = "tscCrlType"
        '
        'tstfieldSearch
        '
        Me.tstfieldSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstfieldSearch.Name = "tstfieldSearch"
        resources.ApplyResources(Me.tstfieldSearch, "tstfieldSearch")
        '
        'tsbRvfSearch
        '
        Me.tsbRvfSearch.Image = My.Resources.Resources.Search24
        resources.ApplyResources(Me.tsbRvfSearch, "tsbRvfSearch")
        Me.tsbRvfSearch.Name = "tsbRvfSearch"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsbViewGBData
        '
        Me.tsbViewGBData.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.tsbViewGBData, "tsbViewGBData")
        Me.tsbViewGBData.Name = "tsbViewGBData"
        '
        'tsbrefresh
        '
        Me.tsbrefresh.Image = My.Resources.Resources.Refresh20
        Me.tsbrefresh.Name = "tsbrefresh"
        resources.ApplyResources(Me.tsbrefresh, "tsbrefresh")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvRbRecords)
        Me.GroupBox2.Controls.Add(Me.ToolStrip4)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvRbRecords
        '
        Me.dgvRbRecords.AllowUserToAddRows = False
        Me.dgvRbRecords.AllowUserToDeleteRows = False
        Me.dgvRbRecords.AllowUserToResizeColumns = False
        Me.dgvRbRecords.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvRbRecords.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvRbRecords.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvRbRecords.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvRbRecords.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvRbRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRbRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colrbchk, Me.colrbno, Me.colid, Me.collinkid, Me.colData, Me.colBeforeRollback, Me.colAfterRollback, Me.colError})
        resources.ApplyResources(Me.dgvRbRecords, "dgvRbRecords")
        Me.dgvRbRecords.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvRbRecords.Name = "dgvRbRecords"
        Me.dgvRbRecords.RowHeadersVisible = False
        Me.dgvRbRecords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colrbchk
        '
        resources.ApplyResources(Me.colrbchk, "colrbchk")
        Me.colrbchk.Name = "colrbchk"
        Me.colrbchk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colrbchk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colrbno
        '
        resources.ApplyResources(Me.colrbno, "colrbno")
        Me.colrbno.Name = "colrbno"
        '
        'colid
        '
        resources.ApplyResources(Me.colid, "colid")
        Me.colid.Name = "colid"
        Me.colid.ReadOnly = True
        '
        'collinkid
        '
        resources.ApplyResources(Me.collinkid, "collinkid")
        Me.collinkid.Name = "collinkid"
        '
        'colData
        '
        Me.colData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colData.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colData, "colData")
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        '
        'colBeforeRollback
        '
        resources.ApplyResources(Me.colBeforeRollback, "colBeforeRollback")
        Me.colBeforeRollback.Name = "colBeforeRollback"
        '
        'colAfterRollback
        '
        resources.ApplyResources(Me.colAfterRollback, "colAfterRollback")
        Me.colAfterRollback.Name = "colAfterRollback"
        '
        'colError
        '
        resources.ApplyResources(Me.colError, "colError")
        Me.colError.Name = "colError"
        '
        'ToolStrip4
        '
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRvfTotal})
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'lblRvfTotal
        '
        Me.lblRvfTotal.Name = "lblRvfTotal"
        resources.ApplyResources(Me.lblRvfTotal, "lblRvfTotal")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtgbField, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtgbcmd, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtgbdate, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtgbtime, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtgbField
        '
        resources.ApplyResources(Me.txtgbField, "txtgbField")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtgbField, 2)
        Me.txtgbField.Name = "txtgbField"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Name = "Label2"
        '
        'txtgbcmd
        '
        resources.ApplyResources(Me.txtgbcmd, "txtgbcmd")
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtgbcmd, 2)
        Me.txtgbcmd.Name = "txtgbcmd"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Name = "Label1"
        '
        'txtgbdate
        '
        resources.ApplyResources(Me.txtgbdate, "txtgbdate")
        Me.txtgbdate.Name = "txtgbdate"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtgbtime
        '
        resources.ApplyResources(Me.txtgbtime, "txtgbtime")
        Me.txtgbtime.Name = "txtgbtime"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblFailure)
        Me.Panel3.Controls.Add(Me.lblSuccess)
        Me.Panel3.Controls.Add(Me.btnResult)
        Me.Panel3.Controls.Add(Me.lblTotal)
        Me.Panel3.Controls.Add(Me.btnUpdate)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'lblFailure
        '
        resources.ApplyResources(Me.lblFailure, "lblFailure")
        Me.lblFailure.ForeColor = System.Drawing.Color.DarkRed
        Me.lblFailure.Name = "lblFailure"
        '
        'lblSuccess
        '
        resources.ApplyResources(Me.lblSuccess, "lblSuccess")
        Me.lblSuccess.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblSuccess.Name = "lblSuccess"
        '
        'btnResult
        '
        resources.ApplyResources(Me.btnResult, "btnResult")
        Me.btnResult.Name = "btnResult"
        Me.btnResult.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.Name = "lblTotal"
        '
        'btnUpdate
        '
        resources.ApplyResources(Me.btnUpdate, "btnUpdate")
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'tpresult
        '
        Me.tpresult.Controls.Add(Me.SplitContainer1)
        Me.tpresult.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.tpresult, "tpresult")
        Me.tpresult.Name = "tpresult"
        Me.tpresult.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvSuccess)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvSuccess
        '
        Me.dgvSuccess.AllowUserToAddRows = False
        Me.dgvSuccess.AllowUserToDeleteRows = False
        Me.dgvSuccess.AllowUserToResizeColumns = False
        Me.dgvSuccess.AllowUserToResizeRows = False
        Me.dgvSuccess.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSuccess.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSuccess.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSNo, Me.ColSID})
        resources.ApplyResources(Me.dgvSuccess, "dgvSuccess")
        Me.dgvSuccess.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSuccess.Name = "dgvSuccess"
        Me.dgvSuccess.RowHeadersVisible = False
        Me.dgvSuccess.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColSNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSNo.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColSNo, "ColSNo")
        Me.ColSNo.Name = "ColSNo"
        Me.ColSNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColSID
        '
        Me.ColSID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColSID.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColSID, "ColSID")
        Me.ColSID.Name = "ColSID"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvFailure)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvFailure
        '
        Me.dgvFailure.AllowUserToAddRows = False
        Me.dgvFailure.AllowUserToDeleteRows = False
        Me.dgvFailure.AllowUserToResizeColumns = False
        Me.dgvFailure.AllowUserToResizeRows = False
        Me.dgvFailure.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFailure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFailure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFno, Me.colFID, Me.colFMessage})
        resources.ApplyResources(Me.dgvFailure, "dgvFailure")
        Me.dgvFailure.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFailure.Name = "dgvFailure"
        Me.dgvFailure.RowHeadersVisible = False
        Me.dgvFailure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colFno
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colFno.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.colFno, "colFno")
        Me.colFno.Name = "colFno"
        Me.colFno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colFID
        '
        Me.colFID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colFID.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.colFID, "colFID")
        Me.colFID.Name = "colFID"
        '
        'colFMessage
        '
        resources.ApplyResources(Me.colFMessage, "colFMessage")
        Me.colFMessage.Name = "colFMessage"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblrFailure)
        Me.Panel1.Controls.Add(Me.lblrSuccess)
        Me.Panel1.Controls.Add(Me.lblrtotal)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblrFailure
        '
        resources.ApplyResources(Me.lblrFailure, "lblrFailure")
        Me.lblrFailure.ForeColor = System.Drawing.Color.DarkRed
        Me.lblrFailure.Name = "lblrFailure"
        '
        'lblrSuccess
        '
        resources.ApplyResources(Me.lblrSuccess, "lblrSuccess")
        Me.lblrSuccess.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblrSuccess.Name = "lblrSuccess"
        '
        'lblrtotal
        '
        resources.ApplyResources(Me.lblrtotal, "lblrtotal")
        Me.lblrtotal.Name = "lblrtotal"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Search24
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'FrmRollback
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmRollback"
        Me.pnlBackground.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tprecord.ResumeLayout(False)
        Me.pnlReviewFile.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvGBTransac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tscRvf.ResumeLayout(False)
        Me.tscRvf.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvRbRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tpresult.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvSuccess, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvFailure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tprecord As System.Windows.Forms.TabPage
    Friend WithEvents tpresult As System.Windows.Forms.TabPage
    Friend WithEvents pnlReviewFile As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvGBTransac As System.Windows.Forms.DataGridView
    Friend WithEvents tscRvf As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscCrlType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstfieldSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbRvfSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewGBData As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRbRecords As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblRvfTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblFailure As System.Windows.Forms.Label
    Friend WithEvents lblSuccess As System.Windows.Forms.Label
    Friend WithEvents btnResult As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtgbField As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtgbcmd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtgbdate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtgbtime As System.Windows.Forms.TextBox
    Friend WithEvents colrbchk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colrbno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBeforeRollback As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAfterRollback As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collinkid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSuccess As System.Windows.Forms.DataGridView
    Friend WithEvents ColSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFailure As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblrFailure As System.Windows.Forms.Label
    Friend WithEvents lblrSuccess As System.Windows.Forms.Label
    Friend WithEvents lblrtotal As System.Windows.Forms.Label
    Friend WithEvents colFno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tsbrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbtime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbField As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbview As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colgbid As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
