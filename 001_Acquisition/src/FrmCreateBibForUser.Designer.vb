<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateBibForUser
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateBibForUser))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDocid = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbDoc = New System.Windows.Forms.RadioButton()
        Me.rdbEmail = New System.Windows.Forms.RadioButton()
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.lblBody = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grbResource = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colisbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcopy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colcallno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colbarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBiBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpatronid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqitemid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbDetail.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.grbResource.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.grbResource)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlBackground.Controls.Add(Me.grbDetail)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtDocid, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbDoc, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbEmail, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtDocid
        '
        Me.txtDocid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDocid, "txtDocid")
        Me.txtDocid.Name = "txtDocid"
        Me.txtDocid.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rdbDoc
        '
        resources.ApplyResources(Me.rdbDoc, "rdbDoc")
        Me.rdbDoc.Checked = True
        Me.rdbDoc.Name = "rdbDoc"
        Me.rdbDoc.TabStop = True
        Me.rdbDoc.UseVisualStyleBackColor = True
        '
        'rdbEmail
        '
        resources.ApplyResources(Me.rdbEmail, "rdbEmail")
        Me.rdbEmail.Name = "rdbEmail"
        Me.rdbEmail.UseVisualStyleBackColor = True
        '
        'grbDetail
        '
        Me.grbDetail.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.grbDetail, "grbDetail")
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.txtSubject, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTo, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBody, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblTo, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblSubject, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtBody, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 2, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'txtSubject
        '
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.Name = "txtSubject"
        '
        'txtTo
        '
        resources.ApplyResources(Me.txtTo, "txtTo")
        Me.txtTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        '
        'lblBody
        '
        resources.ApplyResources(Me.lblBody, "lblBody")
        Me.lblBody.Name = "lblBody"
        '
        'lblTo
        '
        resources.ApplyResources(Me.lblTo, "lblTo")
        Me.lblTo.Name = "lblTo"
        '
        'lblSubject
        '
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        Me.lblSubject.Name = "lblSubject"
        '
        'txtBody
        '
        resources.ApplyResources(Me.txtBody, "txtBody")
        Me.txtBody.BackColor = System.Drawing.SystemColors.Window
        Me.txtBody.Name = "txtBody"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'grbResource
        '
        Me.grbResource.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.grbResource, "grbResource")
        Me.grbResource.Name = "grbResource"
        Me.grbResource.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvSearch)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvSearch
        '
        Me.dgvSearch.AllowDrop = True
        Me.dgvSearch.AllowUserToAddRows = False
        Me.dgvSearch.AllowUserToDeleteRows = False
        Me.dgvSearch.AllowUserToResizeColumns = False
        Me.dgvSearch.AllowUserToResizeRows = False
        Me.dgvSearch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgvSearch.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColList, Me.Colisbn, Me.Coledition, Me.Colyear, Me.Colcopy, Me.Colcallno, Me.Colbarcode, Me.ColBiBID, Me.Colitemid, Me.Colpatronid, Me.Colacqitemid, Me.Colstatus})
        resources.ApplyResources(Me.dgvSearch, "dgvSearch")
        Me.dgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSearch.MultiSelect = False
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.ReadOnly = True
        Me.dgvSearch.RowHeadersVisible = False
        Me.dgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColList
        '
        Me.ColList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColList.DataPropertyName = "itemlist"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColList.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColList, "ColList")
        Me.ColList.Name = "ColList"
        Me.ColList.ReadOnly = True
        Me.ColList.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colisbn
        '
        Me.Colisbn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colisbn, "Colisbn")
        Me.Colisbn.Name = "Colisbn"
        Me.Colisbn.ReadOnly = True
        '
        'Coledition
        '
        Me.Coledition.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coledition, "Coledition")
        Me.Coledition.Name = "Coledition"
        Me.Coledition.ReadOnly = True
        '
        'Colyear
        '
        Me.Colyear.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colyear, "Colyear")
        Me.Colyear.Name = "Colyear"
        Me.Colyear.ReadOnly = True
        '
        'Colcopy
        '
        Me.Colcopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colcopy, "Colcopy")
        Me.Colcopy.Name = "Colcopy"
        Me.Colcopy.ReadOnly = True
        '
        'Colcallno
        '
        Me.Colcallno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colcallno, "Colcallno")
        Me.Colcallno.Name = "Colcallno"
        Me.Colcallno.ReadOnly = True
        '
        'Colbarcode
        '
        Me.Colbarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colbarcode, "Colbarcode")
        Me.Colbarcode.Name = "Colbarcode"
        Me.Colbarcode.ReadOnly = True
        '
        'ColBiBID
        '
        Me.ColBiBID.DataPropertyName = "bibid"
        resources.ApplyResources(Me.ColBiBID, "ColBiBID")
        Me.ColBiBID.Name = "ColBiBID"
        Me.ColBiBID.ReadOnly = True
        Me.ColBiBID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colitemid
        '
        resources.ApplyResources(Me.Colitemid, "Colitemid")
        Me.Colitemid.Name = "Colitemid"
        Me.Colitemid.ReadOnly = True
        '
        'Colpatronid
        '
        resources.ApplyResources(Me.Colpatronid, "Colpatronid")
        Me.Colpatronid.Name = "Colpatronid"
        Me.Colpatronid.ReadOnly = True
        '
        'Colacqitemid
        '
        resources.ApplyResources(Me.Colacqitemid, "Colacqitemid")
        Me.Colacqitemid.Name = "Colacqitemid"
        Me.Colacqitemid.ReadOnly = True
        '
        'Colstatus
        '
        resources.ApplyResources(Me.Colstatus, "Colstatus")
        Me.Colstatus.Name = "Colstatus"
        Me.Colstatus.ReadOnly = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmCreateBibForUser
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmCreateBibForUser"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.grbDetail.ResumeLayout(False)
        Me.grbDetail.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.grbResource.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grbResource As System.Windows.Forms.GroupBox
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDocid As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdbDoc As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEmail As System.Windows.Forms.RadioButton
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColList As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colisbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcopy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colcallno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colbarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBiBID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpatronid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqitemid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
