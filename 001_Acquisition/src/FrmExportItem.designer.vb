<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportItem))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbExcel2 = New System.Windows.Forms.RadioButton()
        Me.rdbText = New System.Windows.Forms.RadioButton()
        Me.rdbCsv = New System.Windows.Forms.RadioButton()
        Me.rdbExcel1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtlooptotal = New System.Windows.Forms.Label()
        Me.recimpinsert = New System.Windows.Forms.Label()
        Me.recimpcancel = New System.Windows.Forms.Label()
        Me.recimptotal = New System.Windows.Forms.Label()
        Me.imptotal = New System.Windows.Forms.Label()
        Me.txtloop3 = New System.Windows.Forms.Label()
        Me.impcancel = New System.Windows.Forms.Label()
        Me.txtloop1 = New System.Windows.Forms.Label()
        Me.impinsert = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox4)
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPath, "txtPath")
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        '
        'btnOpen
        '
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.Image = My.Resources.Resources.Open24
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbExcel2)
        Me.GroupBox1.Controls.Add(Me.rdbText)
        Me.GroupBox1.Controls.Add(Me.rdbCsv)
        Me.GroupBox1.Controls.Add(Me.rdbExcel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rdbExcel2
        '
        resources.ApplyResources(Me.rdbExcel2, "rdbExcel2")
        Me.rdbExcel2.Image = My.Resources.Resources.excel
        Me.rdbExcel2.Name = "rdbExcel2"
        Me.rdbExcel2.UseVisualStyleBackColor = True
        '
        'rdbText
        '
        resources.ApplyResources(Me.rdbText, "rdbText")
        Me.rdbText.Image = My.Resources.Resources.text
        Me.rdbText.Name = "rdbText"
        Me.rdbText.UseVisualStyleBackColor = True
        '
        'rdbCsv
        '
        resources.ApplyResources(Me.rdbCsv, "rdbCsv")
        Me.rdbCsv.Image = My.Resources.Resources.csv
        Me.rdbCsv.Name = "rdbCsv"
        Me.rdbCsv.UseVisualStyleBackColor = True
        '
        'rdbExcel1
        '
        Me.rdbExcel1.Checked = True
        resources.ApplyResources(Me.rdbExcel1, "rdbExcel1")
        Me.rdbExcel1.Image = My.Resources.Resources.excel
        Me.rdbExcel1.Name = "rdbExcel1"
        Me.rdbExcel1.TabStop = True
        Me.rdbExcel1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPath)
        Me.GroupBox2.Controls.Add(Me.btnOpen)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnExport, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnExport
        '
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExport.Name = "btnExport"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblPercent)
        Me.GroupBox4.Controls.Add(Me.ProgressBar1)
        Me.GroupBox4.Controls.Add(Me.dgv)
        Me.GroupBox4.Controls.Add(Me.Frame2)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblPercent
        '
        resources.ApplyResources(Me.lblPercent, "lblPercent")
        Me.lblPercent.ForeColor = System.Drawing.Color.Black
        Me.lblPercent.Name = "lblPercent"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ColumnHeadersVisible = False
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.message})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.GridColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        '
        'message
        '
        Me.message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.message.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.message, "message")
        Me.message.Name = "message"
        Me.message.ReadOnly = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Frame2.Controls.Add(Me.TableLayoutPanel4)
        Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.txtlooptotal, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.recimpinsert, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.recimpcancel, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.recimptotal, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.imptotal, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtloop3, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.impcancel, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtloop1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.impinsert, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'txtlooptotal
        '
        Me.txtlooptotal.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtlooptotal, "txtlooptotal")
        Me.txtlooptotal.Name = "txtlooptotal"
        '
        'recimpinsert
        '
        resources.ApplyResources(Me.recimpinsert, "recimpinsert")
        Me.recimpinsert.BackColor = System.Drawing.Color.WhiteSmoke
        Me.recimpinsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.recimpinsert.ForeColor = System.Drawing.Color.Black
        Me.recimpinsert.Name = "recimpinsert"
        '
        'recimpcancel
        '
        resources.ApplyResources(Me.recimpcancel, "recimpcancel")
        Me.recimpcancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.recimpcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.recimpcancel.ForeColor = System.Drawing.Color.Black
        Me.recimpcancel.Name = "recimpcancel"
        '
        'recimptotal
        '
        resources.ApplyResources(Me.recimptotal, "recimptotal")
        Me.recimptotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.recimptotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.recimptotal.ForeColor = System.Drawing.Color.Black
        Me.recimptotal.Name = "recimptotal"
        '
        'imptotal
        '
        Me.imptotal.BackColor = System.Drawing.Color.Transparent
        Me.imptotal.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.imptotal, "imptotal")
        Me.imptotal.ForeColor = System.Drawing.Color.Black
        Me.imptotal.Name = "imptotal"
        '
        'txtloop3
        '
        Me.txtloop3.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtloop3, "txtloop3")
        Me.txtloop3.Name = "txtloop3"
        '
        'impcancel
        '
        Me.impcancel.BackColor = System.Drawing.Color.Transparent
        Me.impcancel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.impcancel, "impcancel")
        Me.impcancel.ForeColor = System.Drawing.Color.Black
        Me.impcancel.Name = "impcancel"
        '
        'txtloop1
        '
        Me.txtloop1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtloop1, "txtloop1")
        Me.txtloop1.Name = "txtloop1"
        '
        'impinsert
        '
        Me.impinsert.BackColor = System.Drawing.Color.Transparent
        Me.impinsert.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.impinsert, "impinsert")
        Me.impinsert.ForeColor = System.Drawing.Color.Black
        Me.impinsert.Name = "impinsert"
        '
        'FrmExportItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmExportItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents btnExport As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents message As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtlooptotal As System.Windows.Forms.Label
    Public WithEvents recimpinsert As System.Windows.Forms.Label
    Public WithEvents recimpcancel As System.Windows.Forms.Label
    Public WithEvents recimptotal As System.Windows.Forms.Label
    Friend WithEvents imptotal As System.Windows.Forms.Label
    Friend WithEvents txtloop3 As System.Windows.Forms.Label
    Friend WithEvents impcancel As System.Windows.Forms.Label
    Friend WithEvents txtloop1 As System.Windows.Forms.Label
    Friend WithEvents impinsert As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents rdbCsv As System.Windows.Forms.RadioButton
    Friend WithEvents rdbExcel1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbText As System.Windows.Forms.RadioButton
    Friend WithEvents rdbExcel2 As System.Windows.Forms.RadioButton
End Class
