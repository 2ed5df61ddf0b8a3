<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCirBorOtherLib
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCirBorOtherLib))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpBorrow = New System.Windows.Forms.TabPage()
        Me.dgvBorrow = New System.Windows.Forms.DataGridView()
        Me.colBorrowCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColBorrowno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCallNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowItemclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowCheckoutdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowlocationname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrowBibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowReqid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colborrowdelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbChangeCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelAll = New System.Windows.Forms.ToolStripButton()
        Me.chkallBorrow = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNoteofficer = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblOfficerMark = New System.Windows.Forms.Label()
        Me.lblPatronMark = New System.Windows.Forms.Label()
        Me.btnEditnote = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkSearchitem = New System.Windows.Forms.LinkLabel()
        Me.lblres = New System.Windows.Forms.Label()
        Me.lblItemResult = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbxPatron = New System.Windows.Forms.GroupBox()
        Me.gbxSearchPatron = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lnkSearchPatron = New System.Windows.Forms.LinkLabel()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.lblresult = New System.Windows.Forms.Label()
        Me.btnPatronOk = New System.Windows.Forms.Button()
        Me.txtPatroncode = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpBorrow.SuspendLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxSearchPatron.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Controls.Add(Me.Panel4)
        Me.pnlBackground.Controls.Add(Me.Panel3)
        Me.ToolTip1.SetToolTip(Me.pnlBackground, resources.GetString("pnlBackground.ToolTip"))
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.TabControl2)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.tpBorrow)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabControl2, resources.GetString("TabControl2.ToolTip"))
        '
        'tpBorrow
        '
        resources.ApplyResources(Me.tpBorrow, "tpBorrow")
        Me.tpBorrow.Controls.Add(Me.dgvBorrow)
        Me.tpBorrow.Controls.Add(Me.ToolStrip1)
        Me.tpBorrow.Controls.Add(Me.chkallBorrow)
        Me.tpBorrow.Controls.Add(Me.Panel2)
        Me.tpBorrow.Controls.Add(Me.Panel1)
        Me.tpBorrow.Name = "tpBorrow"
        Me.ToolTip1.SetToolTip(Me.tpBorrow, resources.GetString("tpBorrow.ToolTip"))
        Me.tpBorrow.UseVisualStyleBackColor = True
        '
        'dgvBorrow
        '
        resources.ApplyResources(Me.dgvBorrow, "dgvBorrow")
        Me.dgvBorrow.AllowUserToAddRows = False
        Me.dgvBorrow.AllowUserToDeleteRows = False
        Me.dgvBorrow.AllowUserToResizeColumns = False
        Me.dgvBorrow.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvBorrow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvBorrow.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBorrow.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvBorrow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBorrow.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBorrowCheck, Me.ColBorrowno, Me.ColBorrowItemID, Me.ColBorrowBarcode, Me.ColBorrowCallNo, Me.ColBorrowTitle, Me.ColBorrowItemclass, Me.ColBorrowCheckoutdate, Me.ColBorrowNote, Me.ColBorrowlocationname, Me.ColBorrowBibid, Me.colborrowReqid, Me.colborrowdelete})
        Me.dgvBorrow.MultiSelect = False
        Me.dgvBorrow.Name = "dgvBorrow"
        Me.dgvBorrow.RowHeadersVisible = False
        Me.dgvBorrow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTip1.SetToolTip(Me.dgvBorrow, resources.GetString("dgvBorrow.ToolTip"))
        '
        'colBorrowCheck
        '
        resources.ApplyResources(Me.colBorrowCheck, "colBorrowCheck")
        Me.colBorrowCheck.Name = "colBorrowCheck"
        Me.colBorrowCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBorrowCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBorrowno
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColBorrowno.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.ColBorrowno, "ColBorrowno")
        Me.ColBorrowno.Name = "ColBorrowno"
        Me.ColBorrowno.ReadOnly = True
        '
        'ColBorrowItemID
        '
        resources.ApplyResources(Me.ColBorrowItemID, "ColBorrowItemID")
        Me.ColBorrowItemID.Name = "ColBorrowItemID"
        '
        'ColBorrowBarcode
        '
        resources.ApplyResources(Me.ColBorrowBarcode, "ColBorrowBarcode")
        Me.ColBorrowBarcode.Name = "ColBorrowBarcode"
        Me.ColBorrowBarcode.ReadOnly = True
        '
        'ColBorrowCallNo
        '
        resources.ApplyResources(Me.ColBorrowCallNo, "ColBorrowCallNo")
        Me.ColBorrowCallNo.Name = "ColBorrowCallNo"
        Me.ColBorrowCallNo.ReadOnly = True
        '
        'ColBorrowTitle
        '
        Me.ColBorrowTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowTitle, "ColBorrowTitle")
        Me.ColBorrowTitle.Name = "ColBorrowTitle"
        Me.ColBorrowTitle.ReadOnly = True
        '
        'ColBorrowItemclass
        '
        Me.ColBorrowItemclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowItemclass, "ColBorrowItemclass")
        Me.ColBorrowItemclass.Name = "ColBorrowItemclass"
        Me.ColBorrowItemclass.ReadOnly = True
        '
        'ColBorrowCheckoutdate
        '
        resources.ApplyResources(Me.ColBorrowCheckoutdate, "ColBorrowCheckoutdate")
        Me.ColBorrowCheckoutdate.Name = "ColBorrowCheckoutdate"
        Me.ColBorrowCheckoutdate.ReadOnly = True
        '
        'ColBorrowNote
        '
        Me.ColBorrowNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColBorrowNote, "ColBorrowNote")
        Me.ColBorrowNote.Name = "ColBorrowNote"
        '
        'ColBorrowlocationname
        '
        resources.ApplyResources(Me.ColBorrowlocationname, "ColBorrowlocationname")
        Me.ColBorrowlocationname.Name = "ColBorrowlocationname"
        '
        'ColBorrowBibid
        '
        resources.ApplyResources(Me.ColBorrowBibid, "ColBorrowBibid")
        Me.ColBorrowBibid.Name = "ColBorrowBibid"
        '
        'colborrowReqid
        '
        resources.ApplyResources(Me.colborrowReqid, "colborrowReqid")
        Me.colborrowReqid.Name = "colborrowReqid"
        '
        'colborrowdelete
        '
        resources.ApplyResources(Me.colborrowdelete, "colborrowdelete")
        Me.colborrowdelete.Name = "colborrowdelete"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbChangeCopy, Me.tsbDelAll})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'tsbChangeCopy
        '
        resources.ApplyResources(Me.tsbChangeCopy, "tsbChangeCopy")
        Me.tsbChangeCopy.ForeColor = System.Drawing.Color.DimGray
        Me.tsbChangeCopy.Image = Global.Circulation.My.Resources.Resources.Edit32
        Me.tsbChangeCopy.Name = "tsbChangeCopy"
        '
        'tsbDelAll
        '
        resources.ApplyResources(Me.tsbDelAll, "tsbDelAll")
        Me.tsbDelAll.ForeColor = System.Drawing.Color.DimGray
        Me.tsbDelAll.Image = Global.Circulation.My.Resources.Resources.Delete32
        Me.tsbDelAll.Name = "tsbDelAll"
        '
        'chkallBorrow
        '
        resources.ApplyResources(Me.chkallBorrow, "chkallBorrow")
        Me.chkallBorrow.Name = "chkallBorrow"
        Me.ToolTip1.SetToolTip(Me.chkallBorrow, resources.GetString("chkallBorrow.ToolTip"))
        Me.chkallBorrow.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.Controls.Add(Me.lblNoteofficer, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOfficerMark, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPatronMark, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEditnote, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'lblNoteofficer
        '
        resources.ApplyResources(Me.lblNoteofficer, "lblNoteofficer")
        Me.lblNoteofficer.Name = "lblNoteofficer"
        Me.ToolTip1.SetToolTip(Me.lblNoteofficer, resources.GetString("lblNoteofficer.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'lblOfficerMark
        '
        resources.ApplyResources(Me.lblOfficerMark, "lblOfficerMark")
        Me.lblOfficerMark.Name = "lblOfficerMark"
        Me.ToolTip1.SetToolTip(Me.lblOfficerMark, resources.GetString("lblOfficerMark.ToolTip"))
        '
        'lblPatronMark
        '
        resources.ApplyResources(Me.lblPatronMark, "lblPatronMark")
        Me.lblPatronMark.Name = "lblPatronMark"
        Me.ToolTip1.SetToolTip(Me.lblPatronMark, resources.GetString("lblPatronMark.ToolTip"))
        '
        'btnEditnote
        '
        resources.ApplyResources(Me.btnEditnote, "btnEditnote")
        Me.btnEditnote.Image = Global.Circulation.My.Resources.Resources.Edit16
        Me.btnEditnote.Name = "btnEditnote"
        Me.ToolTip1.SetToolTip(Me.btnEditnote, resources.GetString("btnEditnote.ToolTip"))
        Me.btnEditnote.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.lnkSearchitem)
        Me.Panel1.Controls.Add(Me.lblres)
        Me.Panel1.Controls.Add(Me.lblItemResult)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtBarcode)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'lnkSearchitem
        '
        resources.ApplyResources(Me.lnkSearchitem, "lnkSearchitem")
        Me.lnkSearchitem.Name = "lnkSearchitem"
        Me.lnkSearchitem.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchitem, resources.GetString("lnkSearchitem.ToolTip"))
        '
        'lblres
        '
        resources.ApplyResources(Me.lblres, "lblres")
        Me.lblres.ForeColor = System.Drawing.Color.Red
        Me.lblres.Name = "lblres"
        Me.ToolTip1.SetToolTip(Me.lblres, resources.GetString("lblres.ToolTip"))
        '
        'lblItemResult
        '
        resources.ApplyResources(Me.lblItemResult, "lblItemResult")
        Me.lblItemResult.Name = "lblItemResult"
        Me.ToolTip1.SetToolTip(Me.lblItemResult, resources.GetString("lblItemResult.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'txtBarcode
        '
        resources.ApplyResources(Me.txtBarcode, "txtBarcode")
        Me.txtBarcode.Name = "txtBarcode"
        Me.ToolTip1.SetToolTip(Me.txtBarcode, resources.GetString("txtBarcode.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.gbxPatron)
        Me.Panel3.Controls.Add(Me.gbxSearchPatron)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'gbxPatron
        '
        resources.ApplyResources(Me.gbxPatron, "gbxPatron")
        Me.gbxPatron.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbxPatron.Name = "gbxPatron"
        Me.gbxPatron.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbxPatron, resources.GetString("gbxPatron.ToolTip"))
        '
        'gbxSearchPatron
        '
        resources.ApplyResources(Me.gbxSearchPatron, "gbxSearchPatron")
        Me.gbxSearchPatron.Controls.Add(Me.btnRefresh)
        Me.gbxSearchPatron.Controls.Add(Me.lnkSearchPatron)
        Me.gbxSearchPatron.Controls.Add(Me.btnclear)
        Me.gbxSearchPatron.Controls.Add(Me.lblresult)
        Me.gbxSearchPatron.Controls.Add(Me.btnPatronOk)
        Me.gbxSearchPatron.Controls.Add(Me.txtPatroncode)
        Me.gbxSearchPatron.Name = "gbxSearchPatron"
        Me.gbxSearchPatron.TabStop = False
        Me.ToolTip1.SetToolTip(Me.gbxSearchPatron, resources.GetString("gbxSearchPatron.ToolTip"))
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, resources.GetString("btnRefresh.ToolTip"))
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lnkSearchPatron
        '
        resources.ApplyResources(Me.lnkSearchPatron, "lnkSearchPatron")
        Me.lnkSearchPatron.Name = "lnkSearchPatron"
        Me.lnkSearchPatron.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lnkSearchPatron, resources.GetString("lnkSearchPatron.ToolTip"))
        '
        'btnclear
        '
        resources.ApplyResources(Me.btnclear, "btnclear")
        Me.btnclear.Image = Global.Circulation.My.Resources.Resources.FormClear20
        Me.btnclear.Name = "btnclear"
        Me.ToolTip1.SetToolTip(Me.btnclear, resources.GetString("btnclear.ToolTip"))
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'lblresult
        '
        resources.ApplyResources(Me.lblresult, "lblresult")
        Me.lblresult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblresult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblresult.ForeColor = System.Drawing.Color.Red
        Me.lblresult.Name = "lblresult"
        Me.ToolTip1.SetToolTip(Me.lblresult, resources.GetString("lblresult.ToolTip"))
        '
        'btnPatronOk
        '
        resources.ApplyResources(Me.btnPatronOk, "btnPatronOk")
        Me.btnPatronOk.Image = Global.Circulation.My.Resources.Resources.FormSearch20
        Me.btnPatronOk.Name = "btnPatronOk"
        Me.ToolTip1.SetToolTip(Me.btnPatronOk, resources.GetString("btnPatronOk.ToolTip"))
        Me.btnPatronOk.UseVisualStyleBackColor = True
        '
        'txtPatroncode
        '
        resources.ApplyResources(Me.txtPatroncode, "txtPatroncode")
        Me.txtPatroncode.Name = "txtPatroncode"
        Me.ToolTip1.SetToolTip(Me.txtPatroncode, resources.GetString("txtPatroncode.ToolTip"))
        '
        'FrmCirBorOtherLib
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmCirBorOtherLib"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpBorrow.ResumeLayout(False)
        Me.tpBorrow.PerformLayout()
        CType(Me.dgvBorrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.gbxSearchPatron.ResumeLayout(False)
        Me.gbxSearchPatron.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tpBorrow As System.Windows.Forms.TabPage
    Friend WithEvents chkallBorrow As System.Windows.Forms.CheckBox
    Friend WithEvents dgvBorrow As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNoteofficer As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblOfficerMark As System.Windows.Forms.Label
    Friend WithEvents lblPatronMark As System.Windows.Forms.Label
    Friend WithEvents btnEditnote As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblres As System.Windows.Forms.Label
    Friend WithEvents lblItemResult As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbxPatron As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSearchPatron As System.Windows.Forms.GroupBox
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents btnPatronOk As System.Windows.Forms.Button
    Friend WithEvents txtPatroncode As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDelAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbChangeCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents lnkSearchPatron As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSearchitem As System.Windows.Forms.LinkLabel
    Friend WithEvents colBorrowCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBorrowno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCallNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowItemclass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowCheckoutdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowlocationname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrowBibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colborrowReqid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colborrowdelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
