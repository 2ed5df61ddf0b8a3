<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGbCommand
    Inherits BelsaVik._inheritForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGbCommand))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblRecType = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbScope = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvPreview = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOld = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNew = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSQL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblFailure = New System.Windows.Forms.Label()
        Me.lblSuccess = New System.Windows.Forms.Label()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.lblRecType)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.cmbScope)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Name = "Panel4"
        '
        'lblRecType
        '
        resources.ApplyResources(Me.lblRecType, "lblRecType")
        Me.lblRecType.ForeColor = System.Drawing.Color.Blue
        Me.lblRecType.Name = "lblRecType"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbScope
        '
        Me.cmbScope.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScope.FormattingEnabled = True
        Me.cmbScope.Items.AddRange(New Object() {resources.GetString("cmbScope.Items"), resources.GetString("cmbScope.Items1"), resources.GetString("cmbScope.Items2"), resources.GetString("cmbScope.Items3")})
        resources.ApplyResources(Me.cmbScope, "cmbScope")
        Me.cmbScope.Name = "cmbScope"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvPreview)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvPreview
        '
        resources.ApplyResources(Me.dgvPreview, "dgvPreview")
        Me.dgvPreview.AllowUserToAddRows = False
        Me.dgvPreview.AllowUserToDeleteRows = False
        Me.dgvPreview.AllowUserToResizeColumns = False
        Me.dgvPreview.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvPreview.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPreview.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvPreview.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvPreview.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPreview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPreview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColNo, Me.ColID, Me.ColData, Me.ColOld, Me.ColNew, Me.ColError, Me.ColSQL, Me.ColParam})
        Me.dgvPreview.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPreview.Name = "dgvPreview"
        Me.dgvPreview.RowHeadersVisible = False
        Me.dgvPreview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColID
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColID.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColID, "ColID")
        Me.ColID.Name = "ColID"
        Me.ColID.ReadOnly = True
        '
        'ColData
        '
        Me.ColData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColData.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColData, "ColData")
        Me.ColData.Name = "ColData"
        Me.ColData.ReadOnly = True
        '
        'ColOld
        '
        resources.ApplyResources(Me.ColOld, "ColOld")
        Me.ColOld.Name = "ColOld"
        '
        'ColNew
        '
        resources.ApplyResources(Me.ColNew, "ColNew")
        Me.ColNew.Name = "ColNew"
        '
        'ColError
        '
        resources.ApplyResources(Me.ColError, "ColError")
        Me.ColError.Name = "ColError"
        '
        'ColSQL
        '
        resources.ApplyResources(Me.ColSQL, "ColSQL")
        Me.ColSQL.Name = "ColSQL"
        '
        'ColParam
        '
        resources.ApplyResources(Me.ColParam, "ColParam")
        Me.ColParam.Name = "ColParam"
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
        'FrmGbCommand
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmGbCommand"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents dgvPreview As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbScope As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblRecType As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnResult As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblFailure As System.Windows.Forms.Label
    Friend WithEvents lblSuccess As System.Windows.Forms.Label
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOld As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNew As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSQL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColParam As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
