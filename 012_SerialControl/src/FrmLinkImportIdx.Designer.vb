<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLinkImportIdx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLinkImportIdx))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LblCntidx = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cmbIndex = New System.Windows.Forms.ComboBox()
        Me.tbxKey = New System.Windows.Forms.TextBox()
        Me.LblCntRowfind = New System.Windows.Forms.Label()
        Me.LblFindText = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.btnLink = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Chklink = New System.Windows.Forms.CheckBox()
        Me.DtgSearch = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCheckin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJmarcid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LbLIssue = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DtgSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBackground.Controls.Add(Me.Panel2)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'LblCntidx
        '
        resources.ApplyResources(Me.LblCntidx, "LblCntidx")
        Me.LblCntidx.ForeColor = System.Drawing.Color.Black
        Me.LblCntidx.Name = "LblCntidx"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'cmbIndex
        '
        Me.cmbIndex.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbIndex.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbIndex, "cmbIndex")
        Me.cmbIndex.FormattingEnabled = True
        Me.cmbIndex.Items.AddRange(New Object() {resources.GetString("cmbIndex.Items"), resources.GetString("cmbIndex.Items1")})
        Me.cmbIndex.Name = "cmbIndex"
        '
        'tbxKey
        '
        Me.tbxKey.AcceptsReturn = True
        Me.tbxKey.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tbxKey.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.tbxKey, "tbxKey")
        Me.tbxKey.Name = "tbxKey"
        '
        'LblCntRowfind
        '
        resources.ApplyResources(Me.LblCntRowfind, "LblCntRowfind")
        Me.LblCntRowfind.ForeColor = System.Drawing.Color.Black
        Me.LblCntRowfind.Name = "LblCntRowfind"
        '
        'LblFindText
        '
        resources.ApplyResources(Me.LblFindText, "LblFindText")
        Me.LblFindText.ForeColor = System.Drawing.Color.Black
        Me.LblFindText.Name = "LblFindText"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.BtnCancel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnLink, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'btnLink
        '
        resources.ApplyResources(Me.btnLink, "btnLink")
        Me.btnLink.Name = "btnLink"
        Me.btnLink.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LbLIssue)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Chklink)
        Me.Panel2.Controls.Add(Me.DtgSearch)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Chklink
        '
        resources.ApplyResources(Me.Chklink, "Chklink")
        Me.Chklink.Name = "Chklink"
        Me.Chklink.UseVisualStyleBackColor = True
        '
        'DtgSearch
        '
        Me.DtgSearch.AllowUserToAddRows = False
        Me.DtgSearch.AllowUserToDeleteRows = False
        Me.DtgSearch.AllowUserToOrderColumns = True
        Me.DtgSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DtgSearch.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtgSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DtgSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtgSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColNo, Me.ColSource, Me.ColTitle, Me.ColAuthor, Me.ColCheckin, Me.ColJmarcid})
        resources.ApplyResources(Me.DtgSearch, "DtgSearch")
        Me.DtgSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DtgSearch.MultiSelect = False
        Me.DtgSearch.Name = "DtgSearch"
        Me.DtgSearch.RowHeadersVisible = False
        Me.DtgSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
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
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColSource
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColSource.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColSource.FillWeight = 31.25!
        resources.ApplyResources(Me.ColSource, "ColSource")
        Me.ColSource.Name = "ColSource"
        Me.ColSource.ReadOnly = True
        '
        'ColTitle
        '
        Me.ColTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColTitle.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColTitle.FillWeight = 168.75!
        resources.ApplyResources(Me.ColTitle, "ColTitle")
        Me.ColTitle.Name = "ColTitle"
        Me.ColTitle.ReadOnly = True
        '
        'ColAuthor
        '
        resources.ApplyResources(Me.ColAuthor, "ColAuthor")
        Me.ColAuthor.Name = "ColAuthor"
        '
        'ColCheckin
        '
        resources.ApplyResources(Me.ColCheckin, "ColCheckin")
        Me.ColCheckin.Name = "ColCheckin"
        '
        'ColJmarcid
        '
        resources.ApplyResources(Me.ColJmarcid, "ColJmarcid")
        Me.ColJmarcid.Name = "ColJmarcid"
        '
        'LbLIssue
        '
        resources.ApplyResources(Me.LbLIssue, "LbLIssue")
        Me.LbLIssue.ForeColor = System.Drawing.Color.Black
        Me.LbLIssue.Name = "LbLIssue"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LblCntidx, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSearch, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbIndex, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.tbxKey, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblCntRowfind, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblFindText, 2, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'FrmLinkImportIdx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmLinkImportIdx"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DtgSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLink As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbIndex As System.Windows.Forms.ComboBox
    Friend WithEvents tbxKey As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents LblCntidx As System.Windows.Forms.Label
    Friend WithEvents LblFindText As System.Windows.Forms.Label
    Friend WithEvents LblCntRowfind As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Chklink As System.Windows.Forms.CheckBox
    Friend WithEvents DtgSearch As System.Windows.Forms.DataGridView
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheckin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJmarcid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LbLIssue As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
