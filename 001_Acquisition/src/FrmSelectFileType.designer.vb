<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectFileType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelectFileType))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbExcel2 = New System.Windows.Forms.RadioButton()
        Me.rdbExcel1 = New System.Windows.Forms.RadioButton()
        Me.rdbText = New System.Windows.Forms.RadioButton()
        Me.rdbCsv = New System.Windows.Forms.RadioButton()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.DlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.pnlBackground.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnDownload)
        Me.pnlBackground.Controls.Add(Me.rdbText)
        Me.pnlBackground.Controls.Add(Me.GroupBox1)
        Me.pnlBackground.Controls.Add(Me.rdbCsv)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbExcel2)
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
        'rdbExcel1
        '
        Me.rdbExcel1.Checked = True
        resources.ApplyResources(Me.rdbExcel1, "rdbExcel1")
        Me.rdbExcel1.Image = My.Resources.Resources.excel
        Me.rdbExcel1.Name = "rdbExcel1"
        Me.rdbExcel1.TabStop = True
        Me.rdbExcel1.UseVisualStyleBackColor = True
        '
        'rdbText
        '
        Me.rdbText.Image = My.Resources.Resources.text
        resources.ApplyResources(Me.rdbText, "rdbText")
        Me.rdbText.Name = "rdbText"
        Me.rdbText.UseVisualStyleBackColor = True
        '
        'rdbCsv
        '
        Me.rdbCsv.Image = My.Resources.Resources.csv
        resources.ApplyResources(Me.rdbCsv, "rdbCsv")
        Me.rdbCsv.Name = "rdbCsv"
        Me.rdbCsv.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        resources.ApplyResources(Me.btnDownload, "btnDownload")
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'FrmSelectFileType
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.MaximizeBox = False
        Me.Name = "FrmSelectFileType"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    'Keeps one file type checked across the panel and the group box.
    Private Sub SyncFileTypeOptions(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbExcel1.CheckedChanged, rdbExcel2.CheckedChanged, rdbText.CheckedChanged, rdbCsv.CheckedChanged
        Dim picked As System.Windows.Forms.RadioButton = DirectCast(sender, System.Windows.Forms.RadioButton)
        If Not picked.Checked Then Return
        If picked Is rdbExcel1 OrElse picked Is rdbExcel2 Then
            rdbText.Checked = False
            rdbCsv.Checked = False
        Else
            rdbExcel1.Checked = False
            rdbExcel2.Checked = False
        End If
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbExcel2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbText As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCsv As System.Windows.Forms.RadioButton
    Friend WithEvents rdbExcel1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnDownload As Button
    Friend WithEvents DlgBrowse As FolderBrowserDialog
End Class
