<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportItem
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportItem))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.help = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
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
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.GroupBox3)
        Me.pnlBackground.Controls.Add(Me.GroupBox2)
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
        Me.TableLayoutPanel5.Controls.Add(Me.help, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFile, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnDownload, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnOpen, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPreview, 3, 0)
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
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Name = "Label1"
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.BackColor = System.Drawing.SystemColors.Control
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel5.SetColumnSpan(Me.txtFile, 2)
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.ForeColor = System.Drawing.Color.DimGray
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        '
        'btnDownload
        '
        resources.ApplyResources(Me.btnDownload, "btnDownload")
        Me.btnDownload.Image = Global.Acquisition.My.Resources.Resources.Download24
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Image = Global.Acquisition.My.Resources.Resources.Open24
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Image = Global.Acquisition.My.Resources.Resources.VirwCard24
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.message.DefaultCellStyle = DataGridViewCellStyle4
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
        'txtloop2
        '
        Me.txtloop2.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtloop2, "txtloop2")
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
        'FrmImportItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmImportItem"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents help As System.Windows.Forms.Label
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
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
End Class
