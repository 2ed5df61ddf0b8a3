<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditGroupsumcir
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEditGroupsumcir))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvItemClass = New System.Windows.Forms.DataGridView()
        Me.ColIChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColIno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dgvSelected = New System.Windows.Forms.DataGridView()
        Me.ColIGchk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColIGno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIGGrpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblitemclass = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblselected = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnInAll = New System.Windows.Forms.Button()
        Me.ImgArrow = New System.Windows.Forms.ImageList(Me.components)
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnOutAll = New System.Windows.Forms.Button()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.SplitContainer1)
        Me.pnlBackground.Controls.Add(Me.Panel5)
        Me.pnlBackground.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'dgvItemClass
        '
        Me.dgvItemClass.AllowDrop = True
        Me.dgvItemClass.AllowUserToAddRows = False
        Me.dgvItemClass.AllowUserToDeleteRows = False
        Me.dgvItemClass.AllowUserToOrderColumns = True
        Me.dgvItemClass.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItemClass.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItemClass.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItemClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemClass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIChk, Me.ColIno, Me.ColIName, Me.ColIID, Me.ColIGrpID})
        resources.ApplyResources(Me.dgvItemClass, "dgvItemClass")
        Me.dgvItemClass.MultiSelect = False
        Me.dgvItemClass.Name = "dgvItemClass"
        Me.dgvItemClass.RowHeadersVisible = False
        Me.dgvItemClass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColIChk
        '
        Me.ColIChk.FalseValue = "False"
        resources.ApplyResources(Me.ColIChk, "ColIChk")
        Me.ColIChk.Name = "ColIChk"
        Me.ColIChk.TrueValue = "True"
        '
        'ColIno
        '
        resources.ApplyResources(Me.ColIno, "ColIno")
        Me.ColIno.Name = "ColIno"
        Me.ColIno.ReadOnly = True
        '
        'ColIName
        '
        Me.ColIName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColIName, "ColIName")
        Me.ColIName.Name = "ColIName"
        Me.ColIName.ReadOnly = True
        '
        'ColIID
        '
        resources.ApplyResources(Me.ColIID, "ColIID")
        Me.ColIID.Name = "ColIID"
        '
        'ColIGrpID
        '
        resources.ApplyResources(Me.ColIGrpID, "ColIGrpID")
        Me.ColIGrpID.Name = "ColIGrpID"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSave)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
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
        'dgvSelected
        '
        Me.dgvSelected.AllowDrop = True
        Me.dgvSelected.AllowUserToAddRows = False
        Me.dgvSelected.AllowUserToDeleteRows = False
        Me.dgvSelected.AllowUserToOrderColumns = True
        Me.dgvSelected.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelected.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSelected.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSelected.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSelected.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIGchk, Me.ColIGno, Me.ColIGName, Me.ColIGID, Me.ColIGGrpID, Me.colDelete})
        resources.ApplyResources(Me.dgvSelected, "dgvSelected")
        Me.dgvSelected.MultiSelect = False
        Me.dgvSelected.Name = "dgvSelected"
        Me.dgvSelected.RowHeadersVisible = False
        Me.dgvSelected.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColIGchk
        '
        Me.ColIGchk.FalseValue = "False"
        resources.ApplyResources(Me.ColIGchk, "ColIGchk")
        Me.ColIGchk.Name = "ColIGchk"
        Me.ColIGchk.TrueValue = "True"
        '
        'ColIGno
        '
        resources.ApplyResources(Me.ColIGno, "ColIGno")
        Me.ColIGno.Name = "ColIGno"
        Me.ColIGno.ReadOnly = True
        '
        'ColIGName
        '
        Me.ColIGName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColIGName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColIGName, "ColIGName")
        Me.ColIGName.Name = "ColIGName"
        Me.ColIGName.ReadOnly = True
        '
        'ColIGID
        '
        resources.ApplyResources(Me.ColIGID, "ColIGID")
        Me.ColIGID.Name = "ColIGID"
        '
        'ColIGGrpID
        '
        resources.ApplyResources(Me.ColIGGrpID, "ColIGGrpID")
        Me.ColIGGrpID.Name = "ColIGGrpID"
        '
        'colDelete
        '
        resources.ApplyResources(Me.colDelete, "colDelete")
        Me.colDelete.Image = My.Resources.Resources.Delete16x16
        Me.colDelete.Name = "colDelete"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvItemClass)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvSelected)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblitemclass)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lblitemclass
        '
        resources.ApplyResources(Me.lblitemclass, "lblitemclass")
        Me.lblitemclass.Name = "lblitemclass"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblselected)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'lblselected
        '
        resources.ApplyResources(Me.lblselected, "lblselected")
        Me.lblselected.Name = "lblselected"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnInAll)
        Me.Panel1.Controls.Add(Me.btnIn)
        Me.Panel1.Controls.Add(Me.btnOutAll)
        Me.Panel1.Controls.Add(Me.btnOut)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnInAll
        '
        Me.btnInAll.BackgroundImage = My.Resources.Resources.Arrow5
        resources.ApplyResources(Me.btnInAll, "btnInAll")
        Me.btnInAll.Name = "btnInAll"
        Me.btnInAll.UseVisualStyleBackColor = True
        '
        'ImgArrow
        '
        Me.ImgArrow.ImageStream = CType(resources.GetObject("ImgArrow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgArrow.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgArrow.Images.SetKeyName(0, "rightarrow1.png")
        Me.ImgArrow.Images.SetKeyName(1, "rightarrow2.png")
        Me.ImgArrow.Images.SetKeyName(2, "leftarrow1.png")
        Me.ImgArrow.Images.SetKeyName(3, "leftarrow2.png")
        '
        'btnIn
        '
        Me.btnIn.BackgroundImage = My.Resources.Resources.Arrow4
        resources.ApplyResources(Me.btnIn, "btnIn")
        Me.btnIn.Name = "btnIn"
        Me.btnIn.UseVisualStyleBackColor = True
        '
        'btnOutAll
        '
        Me.btnOutAll.BackgroundImage = My.Resources.Resources.Arrow2
        resources.ApplyResources(Me.btnOutAll, "btnOutAll")
        Me.btnOutAll.Name = "btnOutAll"
        Me.btnOutAll.UseVisualStyleBackColor = True
        '
        'btnOut
        '
        Me.btnOut.BackgroundImage = My.Resources.Resources.Arrow3
        resources.ApplyResources(Me.btnOut, "btnOut")
        Me.btnOut.Name = "btnOut"
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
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
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FrmEditGroupsumcir
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmEditGroupsumcir"
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.dgvItemClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvItemClass As System.Windows.Forms.DataGridView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvSelected As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblitemclass As System.Windows.Forms.Label
    Friend WithEvents lblselected As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColIno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnInAll As System.Windows.Forms.Button
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents btnOutAll As System.Windows.Forms.Button
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents ImgArrow As System.Windows.Forms.ImageList
    Friend WithEvents ColIGchk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColIGno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIGGrpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
