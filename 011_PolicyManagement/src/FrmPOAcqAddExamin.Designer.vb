<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOAcqAddExamin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPOAcqAddExamin))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAddPatron = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTeam = New System.Windows.Forms.TextBox()
        Me.dgvExamineInTeam = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colmemberid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPosition = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewImageColumn()
        Me.rbnUse = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbnNoUse = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ckbDefault = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvExamineInTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddPatron, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTeam, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvExamineInTeam, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rbnUse, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbnNoUse, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ckbDefault, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnAddPatron
        '
        Me.btnAddPatron.Image = My.Resources.Resources.AddMember24
        resources.ApplyResources(Me.btnAddPatron, "btnAddPatron")
        Me.btnAddPatron.Name = "btnAddPatron"
        Me.btnAddPatron.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTeam
        '
        resources.ApplyResources(Me.txtTeam, "txtTeam")
        Me.txtTeam.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtTeam, 2)
        Me.txtTeam.Name = "txtTeam"
        '
        'dgvExamineInTeam
        '
        Me.dgvExamineInTeam.AllowUserToAddRows = False
        Me.dgvExamineInTeam.AllowUserToDeleteRows = False
        Me.dgvExamineInTeam.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvExamineInTeam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExamineInTeam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.DataGridViewTextBoxColumn18, Me.Colmemberid, Me.ColPosition, Me.del})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvExamineInTeam, 2)
        resources.ApplyResources(Me.dgvExamineInTeam, "dgvExamineInTeam")
        Me.dgvExamineInTeam.MultiSelect = False
        Me.dgvExamineInTeam.Name = "dgvExamineInTeam"
        Me.dgvExamineInTeam.RowHeadersVisible = False
        Me.dgvExamineInTeam.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColNo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "fnamethai"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'Colmemberid
        '
        resources.ApplyResources(Me.Colmemberid, "Colmemberid")
        Me.Colmemberid.Name = "Colmemberid"
        '
        'ColPosition
        '
        resources.ApplyResources(Me.ColPosition, "ColPosition")
        Me.ColPosition.Name = "ColPosition"
        Me.ColPosition.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColPosition.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'del
        '
        resources.ApplyResources(Me.del, "del")
        Me.del.Image = My.Resources.Resources.GridDelete16
        Me.del.Name = "del"
        '
        'rbnUse
        '
        resources.ApplyResources(Me.rbnUse, "rbnUse")
        Me.rbnUse.Checked = True
        Me.rbnUse.Name = "rbnUse"
        Me.rbnUse.TabStop = True
        Me.rbnUse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'rbnNoUse
        '
        resources.ApplyResources(Me.rbnNoUse, "rbnNoUse")
        Me.rbnNoUse.Name = "rbnNoUse"
        Me.rbnNoUse.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'ckbDefault
        '
        resources.ApplyResources(Me.ckbDefault, "ckbDefault")
        Me.ckbDefault.Checked = True
        Me.ckbDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbDefault.Name = "ckbDefault"
        Me.ckbDefault.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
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
        'FrmPOAcqAddExamin
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MaximizeBox = False
        Me.Name = "FrmPOAcqAddExamin"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvExamineInTeam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTeam As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dgvExamineInTeam As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAddPatron As System.Windows.Forms.Button
    Friend WithEvents rbnUse As System.Windows.Forms.RadioButton
    Friend WithEvents rbnNoUse As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ckbDefault As System.Windows.Forms.CheckBox
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colmemberid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPosition As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents del As System.Windows.Forms.DataGridViewImageColumn
End Class
