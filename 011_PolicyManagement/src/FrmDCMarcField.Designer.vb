<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDCMarcField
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDCMarcField))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.rdbLeader = New System.Windows.Forms.RadioButton()
        Me.rdbT008 = New System.Windows.Forms.RadioButton()
        Me.rdbTagID = New System.Windows.Forms.RadioButton()
        Me.txtTagID = New System.Windows.Forms.TextBox()
        Me.dgvSubfield = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColSubfield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkMain = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvSubfield)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Controls.Add(Me.chkMain)
        Me.pnlBackground.Controls.Add(Me.btnCancel)
        Me.pnlBackground.Controls.Add(Me.btnOK)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'rdbLeader
        '
        resources.ApplyResources(Me.rdbLeader, "rdbLeader")
        Me.rdbLeader.Checked = True
        Me.rdbLeader.Name = "rdbLeader"
        Me.rdbLeader.TabStop = True
        Me.rdbLeader.UseVisualStyleBackColor = True
        '
        'rdbT008
        '
        resources.ApplyResources(Me.rdbT008, "rdbT008")
        Me.rdbT008.Name = "rdbT008"
        Me.rdbT008.UseVisualStyleBackColor = True
        '
        'rdbTagID
        '
        resources.ApplyResources(Me.rdbTagID, "rdbTagID")
        Me.rdbTagID.Name = "rdbTagID"
        Me.rdbTagID.UseVisualStyleBackColor = True
        '
        'txtTagID
        '
        resources.ApplyResources(Me.txtTagID, "txtTagID")
        Me.txtTagID.Name = "txtTagID"
        '
        'dgvSubfield
        '
        resources.ApplyResources(Me.dgvSubfield, "dgvSubfield")
        Me.dgvSubfield.AllowUserToAddRows = False
        Me.dgvSubfield.AllowUserToDeleteRows = False
        Me.dgvSubfield.AllowUserToResizeColumns = False
        Me.dgvSubfield.AllowUserToResizeRows = False
        Me.dgvSubfield.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvSubfield.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSubfield.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubfield.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColSubfield, Me.ColValue})
        Me.dgvSubfield.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSubfield.GridColor = System.Drawing.SystemColors.Window
        Me.dgvSubfield.Name = "dgvSubfield"
        Me.dgvSubfield.RowHeadersVisible = False
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColSubfield
        '
        Me.ColSubfield.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSubfield, "ColSubfield")
        Me.ColSubfield.Name = "ColSubfield"
        Me.ColSubfield.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColValue
        '
        resources.ApplyResources(Me.ColValue, "ColValue")
        Me.ColValue.Name = "ColValue"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkMain
        '
        resources.ApplyResources(Me.chkMain, "chkMain")
        Me.chkMain.Name = "chkMain"
        Me.chkMain.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.rdbLeader, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbT008, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdbTagID, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTagID, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmDCMarcField
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDCMarcField"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvSubfield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdbLeader As System.Windows.Forms.RadioButton
    Friend WithEvents rdbT008 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTagID As System.Windows.Forms.RadioButton
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dgvSubfield As System.Windows.Forms.DataGridView
    Friend WithEvents chkMain As System.Windows.Forms.CheckBox
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColSubfield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
