<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZSearch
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZSearch))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.ColChk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColServer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCancel = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColServerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDbName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTimeOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQueryChar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDisplayChar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSchemeChar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUseKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBackground.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.dgvSearch)
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dgvSearch
        '
        Me.dgvSearch.AllowUserToAddRows = False
        Me.dgvSearch.AllowUserToDeleteRows = False
        Me.dgvSearch.AllowUserToResizeColumns = False
        Me.dgvSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearch.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChk, Me.ColServer, Me.ColCount, Me.ColStatus, Me.ColCancel, Me.ColServerID, Me.ColAddress, Me.ColPort, Me.ColDbName, Me.ColTimeOut, Me.ColQueryChar, Me.ColDisplayChar, Me.ColSchemeChar, Me.ColUseKey})
        resources.ApplyResources(Me.dgvSearch, "dgvSearch")
        Me.dgvSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSearch.MultiSelect = False
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.RowHeadersVisible = False
        Me.dgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColChk
        '
        Me.ColChk.FalseValue = "False"
        resources.ApplyResources(Me.ColChk, "ColChk")
        Me.ColChk.Name = "ColChk"
        Me.ColChk.TrueValue = "True"
        '
        'ColServer
        '
        Me.ColServer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColServer, "ColServer")
        Me.ColServer.Name = "ColServer"
        Me.ColServer.ReadOnly = True
        Me.ColServer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColCount.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColCount, "ColCount")
        Me.ColCount.Name = "ColCount"
        Me.ColCount.ReadOnly = True
        Me.ColCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColStatus
        '
        resources.ApplyResources(Me.ColStatus, "ColStatus")
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        Me.ColStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColCancel
        '
        resources.ApplyResources(Me.ColCancel, "ColCancel")
        Me.ColCancel.Name = "ColCancel"
        Me.ColCancel.ReadOnly = True
        Me.ColCancel.Text = "ยกเลิก"
        '
        'ColServerID
        '
        resources.ApplyResources(Me.ColServerID, "ColServerID")
        Me.ColServerID.Name = "ColServerID"
        '
        'ColAddress
        '
        resources.ApplyResources(Me.ColAddress, "ColAddress")
        Me.ColAddress.Name = "ColAddress"
        '
        'ColPort
        '
        resources.ApplyResources(Me.ColPort, "ColPort")
        Me.ColPort.Name = "ColPort"
        '
        'ColDbName
        '
        resources.ApplyResources(Me.ColDbName, "ColDbName")
        Me.ColDbName.Name = "ColDbName"
        '
        'ColTimeOut
        '
        resources.ApplyResources(Me.ColTimeOut, "ColTimeOut")
        Me.ColTimeOut.Name = "ColTimeOut"
        '
        'ColQueryChar
        '
        resources.ApplyResources(Me.ColQueryChar, "ColQueryChar")
        Me.ColQueryChar.Name = "ColQueryChar"
        '
        'ColDisplayChar
        '
        resources.ApplyResources(Me.ColDisplayChar, "ColDisplayChar")
        Me.ColDisplayChar.Name = "ColDisplayChar"
        '
        'ColSchemeChar
        '
        resources.ApplyResources(Me.ColSchemeChar, "ColSchemeChar")
        Me.ColSchemeChar.Name = "ColSchemeChar"
        '
        'ColUseKey
        '
        resources.ApplyResources(Me.ColUseKey, "ColUseKey")
        Me.ColUseKey.Name = "ColUseKey"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'FrmZSearch
        '
        Me.AllowResize = False
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmZSearch"
        Me.ShowVersion = False
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents ColChk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColServer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCancel As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColServerID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDbName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTimeOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColQueryChar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDisplayChar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSchemeChar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUseKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
