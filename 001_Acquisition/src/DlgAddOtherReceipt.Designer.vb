<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DlgAddOtherReceipt
    Inherits BelsaVik._inheritForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgAddOtherReceipt))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtExcNo = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInvoice = New System.Windows.Forms.TextBox()
        Me.txtBudget = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpINVDate = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBTemp = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvInteam = New System.Windows.Forms.DataGridView()
        Me.Colno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPosition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmemberid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colpositionid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblTeam = New System.Windows.Forms.ToolStripLabel()
        Me.tsbEdefault = New System.Windows.Forms.ToolStripButton()
        Me.tsbEedit = New System.Windows.Forms.ToolStripButton()
        Me.tsnEnew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvInteam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExcNo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNote, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtInvoice, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBudget, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpINVDate, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAmount, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBTemp, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBalance, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtExcNo
        '
        Me.txtExcNo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtExcNo, "txtExcNo")
        Me.txtExcNo.Name = "txtExcNo"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNote, 5)
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtInvoice
        '
        Me.txtInvoice.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtInvoice, "txtInvoice")
        Me.txtInvoice.Name = "txtInvoice"
        '
        'txtBudget
        '
        Me.txtBudget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBudget, 5)
        resources.ApplyResources(Me.txtBudget, "txtBudget")
        Me.txtBudget.Name = "txtBudget"
        Me.txtBudget.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'dtpINVDate
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.dtpINVDate, 2)
        resources.ApplyResources(Me.dtpINVDate, "dtpINVDate")
        Me.dtpINVDate.Name = "dtpINVDate"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtBTemp
        '
        Me.txtBTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBTemp, "txtBTemp")
        Me.txtBTemp.Name = "txtBTemp"
        Me.txtBTemp.ReadOnly = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtBalance
        '
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBalance, "txtBalance")
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.View24
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 5)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvInteam)
        Me.GroupBox3.Controls.Add(Me.ToolStrip2)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvInteam
        '
        Me.dgvInteam.AllowUserToAddRows = False
        Me.dgvInteam.AllowUserToDeleteRows = False
        Me.dgvInteam.AllowUserToResizeColumns = False
        Me.dgvInteam.AllowUserToResizeRows = False
        Me.dgvInteam.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvInteam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInteam.ColumnHeadersVisible = False
        Me.dgvInteam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colno, Me.ColName, Me.ColPosition, Me.Colmemberid, Me.Colpositionid})
        resources.ApplyResources(Me.dgvInteam, "dgvInteam")
        Me.dgvInteam.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvInteam.Name = "dgvInteam"
        Me.dgvInteam.ReadOnly = True
        Me.dgvInteam.RowHeadersVisible = False
        Me.dgvInteam.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Colno
        '
        Me.Colno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Colno, "Colno")
        Me.Colno.Name = "Colno"
        Me.Colno.ReadOnly = True
        Me.Colno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.DataPropertyName = "name"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ColName.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColName, "ColName")
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        Me.ColName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPosition
        '
        Me.ColPosition.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColPosition.DataPropertyName = "oosition"
        resources.ApplyResources(Me.ColPosition, "ColPosition")
        Me.ColPosition.Name = "ColPosition"
        Me.ColPosition.ReadOnly = True
        Me.ColPosition.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Colmemberid
        '
        resources.ApplyResources(Me.Colmemberid, "Colmemberid")
        Me.Colmemberid.Name = "Colmemberid"
        Me.Colmemberid.ReadOnly = True
        '
        'Colpositionid
        '
        resources.ApplyResources(Me.Colpositionid, "Colpositionid")
        Me.Colpositionid.Name = "Colpositionid"
        Me.Colpositionid.ReadOnly = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTeam, Me.tsbEdefault, Me.tsbEedit, Me.tsnEnew, Me.ToolStripSeparator1})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'lblTeam
        '
        Me.lblTeam.Name = "lblTeam"
        resources.ApplyResources(Me.lblTeam, "lblTeam")
        '
        'tsbEdefault
        '
        Me.tsbEdefault.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbEdefault.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEdefault.Image = My.Resources.Resources.Undo32
        resources.ApplyResources(Me.tsbEdefault, "tsbEdefault")
        Me.tsbEdefault.Name = "tsbEdefault"
        '
        'tsbEedit
        '
        Me.tsbEedit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbEedit.ForeColor = System.Drawing.Color.DimGray
        Me.tsbEedit.Image = My.Resources.Resources.Edit32
        resources.ApplyResources(Me.tsbEedit, "tsbEedit")
        Me.tsbEedit.Name = "tsbEedit"
        '
        'tsnEnew
        '
        Me.tsnEnew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsnEnew.ForeColor = System.Drawing.Color.DimGray
        Me.tsnEnew.Image = My.Resources.Resources.ExamineGroup24
        resources.ApplyResources(Me.tsnEnew, "tsnEnew")
        Me.tsnEnew.Name = "tsnEnew"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'DlgAddOtherReceipt
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "DlgAddOtherReceipt"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvInteam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents txtExcNo As TextBox
    Friend WithEvents txtAmount As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNote As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtBudget As TextBox
    Friend WithEvents btnSearch As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents dgvInteam As DataGridView
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents lblTeam As ToolStripLabel
    Friend WithEvents tsbEdefault As ToolStripButton
    Friend WithEvents tsbEedit As ToolStripButton
    Friend WithEvents tsnEnew As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtInvoice As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents dtpINVDate As DateTimePicker
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtBTemp As TextBox
    Friend WithEvents txtBalance As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Colno As DataGridViewTextBoxColumn
    Friend WithEvents ColName As DataGridViewTextBoxColumn
    Friend WithEvents ColPosition As DataGridViewTextBoxColumn
    Friend WithEvents Colmemberid As DataGridViewTextBoxColumn
    Friend WithEvents Colpositionid As DataGridViewTextBoxColumn
End Class
