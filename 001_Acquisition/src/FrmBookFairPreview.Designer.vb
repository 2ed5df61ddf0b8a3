<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBookFairPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBookFairPreview))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsbVerify = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbListNum = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.btnFirst = New System.Windows.Forms.ToolStripButton()
        Me.btnPrev = New System.Windows.Forms.ToolStripButton()
        Me.txtPage = New System.Windows.Forms.ToolStripTextBox()
        Me.lblAllpage = New System.Windows.Forms.ToolStripLabel()
        Me.btnLast = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.dgvResource = New System.Windows.Forms.DataGridView()
        Me.Colcheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Colno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colauthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colisn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coledition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colyear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colunit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colquantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colnetprice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBackground.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvResource)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit, Me.ToolStripButton2, Me.tsbSave, Me.tsbUndo, Me.tsbVerify})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = Global.Acquisition.My.Resources.Resources.Edit24x24
        resources.ApplyResources(Me.tsbEdit, "tsbEdit")
        Me.tsbEdit.Name = "tsbEdit"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripButton2.Image = Global.Acquisition.My.Resources.Resources.Delete32
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'tsbSave
        '
        resources.ApplyResources(Me.tsbSave, "tsbSave")
        Me.tsbSave.ForeColor = System.Drawing.Color.DimGray
        Me.tsbSave.Image = Global.Acquisition.My.Resources.Resources.Save32
        Me.tsbSave.Name = "tsbSave"
        '
        'tsbUndo
        '
        Me.tsbUndo.ForeColor = System.Drawing.Color.DimGray
        Me.tsbUndo.Image = Global.Acquisition.My.Resources.Resources.Undo32
        resources.ApplyResources(Me.tsbUndo, "tsbUndo")
        Me.tsbUndo.Name = "tsbUndo"
        '
        'tsbVerify
        '
        Me.tsbVerify.ForeColor = System.Drawing.Color.DimGray
        Me.tsbVerify.Image = Global.Acquisition.My.Resources.Resources.Complete24x24
        resources.ApplyResources(Me.tsbVerify, "tsbVerify")
        Me.tsbVerify.Name = "tsbVerify"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cmbListNum, Me.ToolStripLabel3, Me.btnFirst, Me.btnPrev, Me.txtPage, Me.lblAllpage, Me.btnLast, Me.btnNext})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'cmbListNum
        '
        resources.ApplyResources(Me.cmbListNum, "cmbListNum")
        Me.cmbListNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListNum.Items.AddRange(New Object() {resources.GetString("cmbListNum.Items"), resources.GetString("cmbListNum.Items1"), resources.GetString("cmbListNum.Items2"), resources.GetString("cmbListNum.Items3")})
        Me.cmbListNum.Name = "cmbListNum"
        '
        'ToolStripLabel3
        '
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'btnFirst
        '
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Image = Global.Acquisition.My.Resources.Resources.Arrow1
        resources.ApplyResources(Me.btnFirst, "btnFirst")
        Me.btnFirst.Name = "btnFirst"
        '
        'btnPrev
        '
        Me.btnPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrev.Image = Global.Acquisition.My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Name = "btnPrev"
        '
        'txtPage
        '
        resources.ApplyResources(Me.txtPage, "txtPage")
        Me.txtPage.Name = "txtPage"
        '
        'lblAllpage
        '
        resources.ApplyResources(Me.lblAllpage, "lblAllpage")
        Me.lblAllpage.Name = "lblAllpage"
        '
        'btnLast
        '
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Image = Global.Acquisition.My.Resources.Resources.Arrow6
        resources.ApplyResources(Me.btnLast, "btnLast")
        Me.btnLast.Name = "btnLast"
        '
        'btnNext
        '
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Image = Global.Acquisition.My.Resources.Resources.Arrow4
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'dgvResource
        '
        Me.dgvResource.AllowUserToAddRows = False
        Me.dgvResource.AllowUserToOrderColumns = True
        Me.dgvResource.AllowUserToResizeRows = False
        Me.dgvResource.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvResource.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResource.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colcheck, Me.Colno, Me.Coltitle, Me.Colauthor, Me.Colisn, Me.Coledition, Me.Colyear, Me.Colunit, Me.Colquantity, Me.Colprice, Me.Colnetprice, Me.Colpublisher})
        resources.ApplyResources(Me.dgvResource, "dgvResource")
        Me.dgvResource.MultiSelect = False
        Me.dgvResource.Name = "dgvResource"
        Me.dgvResource.RowHeadersVisible = False
        Me.dgvResource.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'Colcheck
        '
        resources.ApplyResources(Me.Colcheck, "Colcheck")
        Me.Colcheck.Name = "Colcheck"
        '
        'Colno
        '
        Me.Colno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Colno.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Colno, "Colno")
        Me.Colno.Name = "Colno"
        '
        'Coltitle
        '
        Me.Coltitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coltitle, "Coltitle")
        Me.Coltitle.Name = "Coltitle"
        '
        'Colauthor
        '
        Me.Colauthor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colauthor, "Colauthor")
        Me.Colauthor.Name = "Colauthor"
        '
        'Colisn
        '
        Me.Colisn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colisn, "Colisn")
        Me.Colisn.Name = "Colisn"
        '
        'Coledition
        '
        Me.Coledition.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Coledition, "Coledition")
        Me.Coledition.Name = "Coledition"
        '
        'Colyear
        '
        Me.Colyear.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colyear, "Colyear")
        Me.Colyear.Name = "Colyear"
        '
        'Colunit
        '
        Me.Colunit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colunit, "Colunit")
        Me.Colunit.Name = "Colunit"
        '
        'Colquantity
        '
        Me.Colquantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colquantity, "Colquantity")
        Me.Colquantity.Name = "Colquantity"
        '
        'Colprice
        '
        Me.Colprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colprice, "Colprice")
        Me.Colprice.Name = "Colprice"
        '
        'Colnetprice
        '
        Me.Colnetprice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colnetprice, "Colnetprice")
        Me.Colnetprice.Name = "Colnetprice"
        '
        'Colpublisher
        '
        Me.Colpublisher.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colpublisher, "Colpublisher")
        Me.Colpublisher.Name = "Colpublisher"
        '
        'FrmBookFairPreview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmBookFairPreview"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvResource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvResource As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVerify As System.Windows.Forms.ToolStripButton
    Friend WithEvents Colcheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Colno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colauthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colisn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Coledition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colyear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colquantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colnetprice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colpublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbListNum As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblAllpage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
End Class
