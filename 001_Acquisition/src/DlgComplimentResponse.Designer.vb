<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgComplimentResponse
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgComplimentResponse))
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCMPID = New System.Windows.Forms.TextBox()
        Me.txtCMPNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvCMP = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacqbibid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColitemTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colqty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colacpqty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtCMPID, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtCMPNo, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.DateTimePicker1, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtPath, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btnBrowse, 3, 4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtCMPID
        '
        Me.txtCMPID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCMPID, "txtCMPID")
        Me.txtCMPID.Name = "txtCMPID"
        Me.txtCMPID.ReadOnly = True
        '
        'txtCMPNo
        '
        Me.txtCMPNo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtCMPNo, "txtCMPNo")
        Me.txtCMPNo.Name = "txtCMPNo"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'txtPath
        '
        resources.ApplyResources(Me.txtPath, "txtPath")
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtPath, 2)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'btnBrowse
        '
        Me.btnBrowse.Image = My.Resources.Resources.Open24
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvCMP)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvCMP
        '
        Me.dgvCMP.AllowUserToAddRows = False
        Me.dgvCMP.AllowUserToDeleteRows = False
        Me.dgvCMP.AllowUserToOrderColumns = True
        Me.dgvCMP.AllowUserToResizeRows = False
        Me.dgvCMP.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCMP.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCMP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCMP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCMP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.Colacqbibid, Me.ColitemTitle, Me.Colqty, Me.Colacpqty, Me.ColComment})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCMP.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvCMP, "dgvCMP")
        Me.dgvCMP.MultiSelect = False
        Me.dgvCMP.Name = "dgvCMP"
        Me.dgvCMP.RowHeadersVisible = False
        Me.dgvCMP.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCMP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCMP.StandardTab = True
        '
        'colNumber
        '
        Me.colNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle9
        Me.colNumber.FillWeight = 5.0!
        resources.ApplyResources(Me.colNumber, "colNumber")
        Me.colNumber.Name = "colNumber"
        Me.colNumber.ReadOnly = True
        '
        'Colacqbibid
        '
        Me.Colacqbibid.DataPropertyName = "acqbibid"
        resources.ApplyResources(Me.Colacqbibid, "Colacqbibid")
        Me.Colacqbibid.Name = "Colacqbibid"
        '
        'ColitemTitle
        '
        Me.ColitemTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColitemTitle.DataPropertyName = "itemTitle"
        resources.ApplyResources(Me.ColitemTitle, "ColitemTitle")
        Me.ColitemTitle.Name = "ColitemTitle"
        Me.ColitemTitle.ReadOnly = True
        '
        'Colqty
        '
        Me.Colqty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colqty.DataPropertyName = "qty"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle12.NullValue = "0"
        Me.Colqty.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Colqty, "Colqty")
        Me.Colqty.Name = "Colqty"
        Me.Colqty.ReadOnly = True
        '
        'Colacpqty
        '
        Me.Colacpqty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Colacpqty.DataPropertyName = "qty"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Green
        Me.Colacpqty.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Colacpqty, "Colacpqty")
        Me.Colacpqty.Name = "Colacpqty"
        '
        'ColComment
        '
        Me.ColComment.DataPropertyName = "noacqreason"
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        Me.ColComment.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColComment, "ColComment")
        Me.ColComment.MaxInputLength = 100
        Me.ColComment.Name = "ColComment"
        '
        'dlgOpen
        '
        Me.dlgOpen.RestoreDirectory = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DlgComplimentResponse
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "DlgComplimentResponse"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvCMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCMPID As System.Windows.Forms.TextBox
    Friend WithEvents txtCMPNo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents dgvCMP As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacqbibid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColitemTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colqty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colacpqty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColComment As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
