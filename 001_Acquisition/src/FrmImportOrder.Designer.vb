<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportOrder))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.help = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCheckDuplicate = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtlooptotal = New System.Windows.Forms.Label()
        Me.recimpinsert = New System.Windows.Forms.Label()
        Me.recimpcancel = New System.Windows.Forms.Label()
        Me.recimperror = New System.Windows.Forms.Label()
        Me.recimptotal = New System.Windows.Forms.Label()
        Me.imptotal = New System.Windows.Forms.Label()
        Me.imperror = New System.Windows.Forms.Label()
        Me.txtloop3 = New System.Windows.Forms.Label()
        Me.impcancel = New System.Windows.Forms.Label()
        Me.txtloop1 = New System.Windows.Forms.Label()
        Me.txtloop2 = New System.Windows.Forms.Label()
        Me.impinsert = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBudget = New System.Windows.Forms.TextBox()
        Me.txtBT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.btnBudget = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
        Me.pnlBackground.Controls.Add(Me.GroupBox4)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.help, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFile, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnOpen, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPreview, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnCheckDuplicate, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDownload, 4, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'help
        '
        resources.ApplyResources(Me.help, "help")
        Me.help.ForeColor = System.Drawing.Color.Black
        Me.help.Name = "help"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Name = "Label1"
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.SystemColors.Control
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtFile, 2)
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.ForeColor = System.Drawing.Color.DimGray
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        '
        'btnOpen
        '
        Me.btnOpen.Image = My.Resources.Resources.Open24
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Image = My.Resources.Resources.VirwCard24
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCheckDuplicate
        '
        resources.ApplyResources(Me.btnCheckDuplicate, "btnCheckDuplicate")
        Me.btnCheckDuplicate.Image = My.Resources.Resources.Complete24x24
        Me.btnCheckDuplicate.Name = "btnCheckDuplicate"
        Me.btnCheckDuplicate.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        resources.ApplyResources(Me.btnDownload, "btnDownload")
        Me.btnDownload.Image = My.Resources.Resources.Download24
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btnImport, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImport.Name = "btnImport"
        Me.btnImport.UseVisualStyleBackColor = False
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv)
        Me.GroupBox3.Controls.Add(Me.lblPercent)
        Me.GroupBox3.Controls.Add(Me.Frame2)
        Me.GroupBox3.Controls.Add(Me.ProgressBar1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'lblPercent
        '
        resources.ApplyResources(Me.lblPercent, "lblPercent")
        Me.lblPercent.ForeColor = System.Drawing.Color.Black
        Me.lblPercent.Name = "lblPercent"
        '
        'Frame2
        '
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Frame2.Controls.Add(Me.TableLayoutPanel4)
        Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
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
        Me.TableLayoutPanel4.Controls.Add(Me.recimperror, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.recimptotal, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.imptotal, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.imperror, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtloop3, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.impcancel, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtloop1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtloop2, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.impinsert, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'txtlooptotal
        '
        resources.ApplyResources(Me.txtlooptotal, "txtlooptotal")
        Me.txtlooptotal.ForeColor = System.Drawing.Color.Black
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
        'recimperror
        '
        resources.ApplyResources(Me.recimperror, "recimperror")
        Me.recimperror.BackColor = System.Drawing.Color.WhiteSmoke
        Me.recimperror.Cursor = System.Windows.Forms.Cursors.Default
        Me.recimperror.ForeColor = System.Drawing.Color.Black
        Me.recimperror.Name = "recimperror"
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
        'imperror
        '
        Me.imperror.BackColor = System.Drawing.Color.Transparent
        Me.imperror.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.imperror, "imperror")
        Me.imperror.ForeColor = System.Drawing.Color.Black
        Me.imperror.Name = "imperror"
        '
        'txtloop3
        '
        resources.ApplyResources(Me.txtloop3, "txtloop3")
        Me.txtloop3.ForeColor = System.Drawing.Color.Black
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
        resources.ApplyResources(Me.txtloop1, "txtloop1")
        Me.txtloop1.ForeColor = System.Drawing.Color.Black
        Me.txtloop1.Name = "txtloop1"
        '
        'txtloop2
        '
        resources.ApplyResources(Me.txtloop2, "txtloop2")
        Me.txtloop2.ForeColor = System.Drawing.Color.Black
        Me.txtloop2.Name = "txtloop2"
        '
        'impinsert
        '
        Me.impinsert.BackColor = System.Drawing.Color.Transparent
        Me.impinsert.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.impinsert, "impinsert")
        Me.impinsert.ForeColor = System.Drawing.Color.Black
        Me.impinsert.Name = "impinsert"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBudget, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBT, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtB, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBudget, 5, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtBudget
        '
        resources.ApplyResources(Me.txtBudget, "txtBudget")
        Me.txtBudget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtBudget, 4)
        Me.txtBudget.Name = "txtBudget"
        Me.txtBudget.ReadOnly = True
        '
        'txtBT
        '
        Me.txtBT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBT, "txtBT")
        Me.txtBT.Name = "txtBT"
        Me.txtBT.ReadOnly = True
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
        'txtB
        '
        Me.txtB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtB, "txtB")
        Me.txtB.Name = "txtB"
        Me.txtB.ReadOnly = True
        '
        'btnBudget
        '
        resources.ApplyResources(Me.btnBudget, "btnBudget")
        Me.btnBudget.Image = My.Resources.Resources.View24
        Me.btnBudget.Name = "btnBudget"
        Me.btnBudget.UseVisualStyleBackColor = True
        '
        'FrmImportOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmImportOrder"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents message As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents recimpinsert As System.Windows.Forms.Label
    Public WithEvents recimpcancel As System.Windows.Forms.Label
    Public WithEvents recimperror As System.Windows.Forms.Label
    Public WithEvents recimptotal As System.Windows.Forms.Label
    Friend WithEvents imptotal As System.Windows.Forms.Label
    Friend WithEvents imperror As System.Windows.Forms.Label
    Friend WithEvents txtloop3 As System.Windows.Forms.Label
    Friend WithEvents impcancel As System.Windows.Forms.Label
    Friend WithEvents txtlooptotal As System.Windows.Forms.Label
    Friend WithEvents txtloop1 As System.Windows.Forms.Label
    Friend WithEvents txtloop2 As System.Windows.Forms.Label
    Friend WithEvents impinsert As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBudget As System.Windows.Forms.TextBox
    Friend WithEvents txtBT As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents btnBudget As System.Windows.Forms.Button
    Friend WithEvents btnCheckDuplicate As System.Windows.Forms.Button
    Friend WithEvents help As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDownload As System.Windows.Forms.Button
End Class
