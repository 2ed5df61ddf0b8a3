<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirAddCirpolicy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOCirAddCirpolicy))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtperiodhour = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblMAXDAYBLOCK = New System.Windows.Forms.Label()
        Me.MAXDAYBLOCK = New System.Windows.Forms.TextBox()
        Me.lblMAXRENEWALBORROWING = New System.Windows.Forms.Label()
        Me.MAXRENEWALBORROWING = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CIRPERIOD = New System.Windows.Forms.TextBox()
        Me.lblunitname = New System.Windows.Forms.Label()
        Me.lblcirperiod = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtperiodday = New System.Windows.Forms.RadioButton()
        Me.lblRENEWDAYBEFOREDUE = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDAYBEFORDUEDATE = New System.Windows.Forms.Label()
        Me.DAYBEFORDUEDATE = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtDueDate = New System.Windows.Forms.Label()
        Me.DefaultDueDate = New System.Windows.Forms.DateTimePicker()
        Me.btnClearDueDate = New System.Windows.Forms.Button()
        Me.RENEWDAYBEFOREDUE = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblMAXHOLD = New System.Windows.Forms.Label()
        Me.MAXHOLD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MAXREPEATITEMHOLD = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ckbAllPttype = New System.Windows.Forms.CheckBox()
        Me.dgvPatrontype = New System.Windows.Forms.DataGridView()
        Me.ColCheck2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpttypeid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ckbAllItem = New System.Windows.Forms.CheckBox()
        Me.dgvItemclass = New System.Windows.Forms.DataGridView()
        Me.ColCheck3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemclassid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckbAllLocation = New System.Windows.Forms.CheckBox()
        Me.dgvLocation = New System.Windows.Forms.DataGridView()
        Me.ColCheck1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collocationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBackground.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPatrontype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel5)
        Me.pnlBackground.Controls.Add(Me.pnlSave)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.rbtperiodhour, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXDAYBLOCK, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.MAXDAYBLOCK, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXRENEWALBORROWING, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.MAXRENEWALBORROWING, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CIRPERIOD, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblunitname, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblcirperiod, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbtperiodday, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRENEWDAYBEFOREDUE, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDAYBEFORDUEDATE, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.DAYBEFORDUEDATE, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 6, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.RENEWDAYBEFOREDUE, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMAXHOLD, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.MAXHOLD, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.MAXREPEATITEMHOLD, 6, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 7, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'rbtperiodhour
        '
        resources.ApplyResources(Me.rbtperiodhour, "rbtperiodhour")
        Me.rbtperiodhour.Name = "rbtperiodhour"
        Me.rbtperiodhour.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'lblMAXDAYBLOCK
        '
        resources.ApplyResources(Me.lblMAXDAYBLOCK, "lblMAXDAYBLOCK")
        Me.lblMAXDAYBLOCK.Name = "lblMAXDAYBLOCK"
        '
        'MAXDAYBLOCK
        '
        Me.MAXDAYBLOCK.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.MAXDAYBLOCK, "MAXDAYBLOCK")
        Me.MAXDAYBLOCK.Name = "MAXDAYBLOCK"
        '
        'lblMAXRENEWALBORROWING
        '
        resources.ApplyResources(Me.lblMAXRENEWALBORROWING, "lblMAXRENEWALBORROWING")
        Me.lblMAXRENEWALBORROWING.Name = "lblMAXRENEWALBORROWING"
        '
        'MAXRENEWALBORROWING
        '
        Me.MAXRENEWALBORROWING.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.MAXRENEWALBORROWING, "MAXRENEWALBORROWING")
        Me.MAXRENEWALBORROWING.Name = "MAXRENEWALBORROWING"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'CIRPERIOD
        '
        Me.CIRPERIOD.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CIRPERIOD, "CIRPERIOD")
        Me.CIRPERIOD.Name = "CIRPERIOD"
        '
        'lblunitname
        '
        resources.ApplyResources(Me.lblunitname, "lblunitname")
        Me.lblunitname.Name = "lblunitname"
        '
        'lblcirperiod
        '
        resources.ApplyResources(Me.lblcirperiod, "lblcirperiod")
        Me.lblcirperiod.Name = "lblcirperiod"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rbtperiodday
        '
        resources.ApplyResources(Me.rbtperiodday, "rbtperiodday")
        Me.rbtperiodday.Checked = True
        Me.rbtperiodday.Name = "rbtperiodday"
        Me.rbtperiodday.TabStop = True
        Me.rbtperiodday.UseVisualStyleBackColor = True
        '
        'lblRENEWDAYBEFOREDUE
        '
        resources.ApplyResources(Me.lblRENEWDAYBEFOREDUE, "lblRENEWDAYBEFOREDUE")
        Me.lblRENEWDAYBEFOREDUE.Name = "lblRENEWDAYBEFOREDUE"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblDAYBEFORDUEDATE
        '
        resources.ApplyResources(Me.lblDAYBEFORDUEDATE, "lblDAYBEFORDUEDATE")
        Me.lblDAYBEFORDUEDATE.Name = "lblDAYBEFORDUEDATE"
        '
        'DAYBEFORDUEDATE
        '
        Me.DAYBEFORDUEDATE.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.DAYBEFORDUEDATE, "DAYBEFORDUEDATE")
        Me.DAYBEFORDUEDATE.Name = "DAYBEFORDUEDATE"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtDueDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.DefaultDueDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClearDueDate)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'txtDueDate
        '
        Me.txtDueDate.BackColor = System.Drawing.Color.White
        Me.txtDueDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDueDate, "txtDueDate")
        Me.txtDueDate.Name = "txtDueDate"
        '
        'DefaultDueDate
        '
        Me.DefaultDueDate.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.DefaultDueDate, "DefaultDueDate")
        Me.DefaultDueDate.Name = "DefaultDueDate"
        '
        'btnClearDueDate
        '
        Me.btnClearDueDate.BackgroundImage = My.Resources.Resources.FormDelete24
        resources.ApplyResources(Me.btnClearDueDate, "btnClearDueDate")
        Me.btnClearDueDate.Name = "btnClearDueDate"
        Me.ToolTip1.SetToolTip(Me.btnClearDueDate, resources.GetString("btnClearDueDate.ToolTip"))
        Me.btnClearDueDate.UseVisualStyleBackColor = True
        '
        'RENEWDAYBEFOREDUE
        '
        Me.RENEWDAYBEFOREDUE.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.RENEWDAYBEFOREDUE, "RENEWDAYBEFOREDUE")
        Me.RENEWDAYBEFOREDUE.Name = "RENEWDAYBEFOREDUE"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'lblMAXHOLD
        '
        resources.ApplyResources(Me.lblMAXHOLD, "lblMAXHOLD")
        Me.lblMAXHOLD.Name = "lblMAXHOLD"
        '
        'MAXHOLD
        '
        Me.MAXHOLD.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.MAXHOLD, "MAXHOLD")
        Me.MAXHOLD.Name = "MAXHOLD"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'MAXREPEATITEMHOLD
        '
        Me.MAXREPEATITEMHOLD.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.MAXREPEATITEMHOLD, "MAXREPEATITEMHOLD")
        Me.MAXREPEATITEMHOLD.Name = "MAXREPEATITEMHOLD"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ckbAllPttype)
        Me.Panel2.Controls.Add(Me.dgvPatrontype)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ckbAllPttype
        '
        resources.ApplyResources(Me.ckbAllPttype, "ckbAllPttype")
        Me.ckbAllPttype.Name = "ckbAllPttype"
        Me.ckbAllPttype.UseVisualStyleBackColor = True
        '
        'dgvPatrontype
        '
        Me.dgvPatrontype.AllowUserToAddRows = False
        Me.dgvPatrontype.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPatrontype.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPatrontype.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvPatrontype.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPatrontype.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck2, Me.DataGridViewTextBoxColumn2, Me.Colpttypeid})
        resources.ApplyResources(Me.dgvPatrontype, "dgvPatrontype")
        Me.dgvPatrontype.MultiSelect = False
        Me.dgvPatrontype.Name = "dgvPatrontype"
        Me.dgvPatrontype.ReadOnly = True
        Me.dgvPatrontype.RowHeadersVisible = False
        Me.dgvPatrontype.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck2
        '
        resources.ApplyResources(Me.ColCheck2, "ColCheck2")
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Colpttypeid
        '
        resources.ApplyResources(Me.Colpttypeid, "Colpttypeid")
        Me.Colpttypeid.Name = "Colpttypeid"
        Me.Colpttypeid.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ckbAllItem)
        Me.Panel3.Controls.Add(Me.dgvItemclass)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'ckbAllItem
        '
        resources.ApplyResources(Me.ckbAllItem, "ckbAllItem")
        Me.ckbAllItem.Name = "ckbAllItem"
        Me.ckbAllItem.UseVisualStyleBackColor = True
        '
        'dgvItemclass
        '
        Me.dgvItemclass.AllowUserToAddRows = False
        Me.dgvItemclass.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvItemclass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItemclass.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvItemclass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemclass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck3, Me.DataGridViewTextBoxColumn1, Me.Colitemclassid})
        resources.ApplyResources(Me.dgvItemclass, "dgvItemclass")
        Me.dgvItemclass.MultiSelect = False
        Me.dgvItemclass.Name = "dgvItemclass"
        Me.dgvItemclass.ReadOnly = True
        Me.dgvItemclass.RowHeadersVisible = False
        Me.dgvItemclass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck3
        '
        resources.ApplyResources(Me.ColCheck3, "ColCheck3")
        Me.ColCheck3.Name = "ColCheck3"
        Me.ColCheck3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Colitemclassid
        '
        resources.ApplyResources(Me.Colitemclassid, "Colitemclassid")
        Me.Colitemclassid.Name = "Colitemclassid"
        Me.Colitemclassid.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ckbAllLocation)
        Me.Panel1.Controls.Add(Me.dgvLocation)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ckbAllLocation
        '
        resources.ApplyResources(Me.ckbAllLocation, "ckbAllLocation")
        Me.ckbAllLocation.Name = "ckbAllLocation"
        Me.ckbAllLocation.UseVisualStyleBackColor = True
        '
        'dgvLocation
        '
        Me.dgvLocation.AllowUserToAddRows = False
        Me.dgvLocation.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvLocation.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLocation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvLocation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLocation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCheck1, Me.ColNo, Me.Column2, Me.Collocationid})
        resources.ApplyResources(Me.dgvLocation, "dgvLocation")
        Me.dgvLocation.MultiSelect = False
        Me.dgvLocation.Name = "dgvLocation"
        Me.dgvLocation.ReadOnly = True
        Me.dgvLocation.RowHeadersVisible = False
        Me.dgvLocation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColCheck1
        '
        resources.ApplyResources(Me.ColCheck1, "ColCheck1")
        Me.ColCheck1.Name = "ColCheck1"
        Me.ColCheck1.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Collocationid
        '
        resources.ApplyResources(Me.Collocationid, "Collocationid")
        Me.Collocationid.Name = "Collocationid"
        Me.Collocationid.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.GroupBox3)
        Me.Panel5.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'FrmPOCirAddCirpolicy
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirAddCirpolicy"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvPatrontype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvItemclass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPatrontype As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLocation As System.Windows.Forms.DataGridView
    Friend WithEvents ckbAllPttype As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAllLocation As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpttypeid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheck1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Collocationid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ckbAllItem As System.Windows.Forms.CheckBox
    Friend WithEvents dgvItemclass As System.Windows.Forms.DataGridView
    Friend WithEvents ColCheck3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemclassid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblcirperiod As System.Windows.Forms.Label
    Friend WithEvents lblMAXRENEWALBORROWING As System.Windows.Forms.Label
    Friend WithEvents lblMAXHOLD As System.Windows.Forms.Label
    Friend WithEvents lblMAXDAYBLOCK As System.Windows.Forms.Label
    Friend WithEvents lblRENEWDAYBEFOREDUE As System.Windows.Forms.Label
    Friend WithEvents lblDAYBEFORDUEDATE As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CIRPERIOD As System.Windows.Forms.TextBox
    Friend WithEvents MAXRENEWALBORROWING As System.Windows.Forms.TextBox
    Friend WithEvents MAXHOLD As System.Windows.Forms.TextBox
    Friend WithEvents MAXDAYBLOCK As System.Windows.Forms.TextBox
    Friend WithEvents RENEWDAYBEFOREDUE As System.Windows.Forms.TextBox
    Friend WithEvents DAYBEFORDUEDATE As System.Windows.Forms.TextBox
    Friend WithEvents lblunitname As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClearDueDate As System.Windows.Forms.Button
    Friend WithEvents txtDueDate As System.Windows.Forms.Label
    Friend WithEvents DefaultDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtperiodhour As System.Windows.Forms.RadioButton
    Friend WithEvents rbtperiodday As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MAXREPEATITEMHOLD As TextBox
    Friend WithEvents Label4 As Label
End Class
