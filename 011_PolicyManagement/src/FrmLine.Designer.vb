<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLine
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLine))
        Me.pnlLine = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLineTH = New System.Windows.Forms.Label()
        Me.lblLineEng = New System.Windows.Forms.Label()
        Me.lblLineStatus = New System.Windows.Forms.Label()
        Me.txtLineTH = New System.Windows.Forms.TextBox()
        Me.txtLineEng = New System.Windows.Forms.TextBox()
        Me.btnLineSave = New System.Windows.Forms.Button()
        Me.btnLineClose = New System.Windows.Forms.Button()
        Me.cboLineStatus = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlLine.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlLine)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlLine
        '
        Me.pnlLine.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.pnlLine, "pnlLine")
        Me.pnlLine.Name = "pnlLine"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblLineTH, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblLineEng, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblLineStatus, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtLineTH, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtLineEng, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnLineSave, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.btnLineClose, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.cboLineStatus, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 3, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblLineTH
        '
        resources.ApplyResources(Me.lblLineTH, "lblLineTH")
        Me.lblLineTH.Name = "lblLineTH"
        '
        'lblLineEng
        '
        resources.ApplyResources(Me.lblLineEng, "lblLineEng")
        Me.lblLineEng.Name = "lblLineEng"
        '
        'lblLineStatus
        '
        resources.ApplyResources(Me.lblLineStatus, "lblLineStatus")
        Me.lblLineStatus.Name = "lblLineStatus"
        '
        'txtLineTH
        '
        Me.txtLineTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtLineTH, 3)
        resources.ApplyResources(Me.txtLineTH, "txtLineTH")
        Me.txtLineTH.Name = "txtLineTH"
        Me.txtLineTH.ReadOnly = True
        '
        'txtLineEng
        '
        Me.txtLineEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtLineEng, 3)
        resources.ApplyResources(Me.txtLineEng, "txtLineEng")
        Me.txtLineEng.Name = "txtLineEng"
        Me.txtLineEng.ReadOnly = True
        '
        'btnLineSave
        '
        resources.ApplyResources(Me.btnLineSave, "btnLineSave")
        Me.btnLineSave.Name = "btnLineSave"
        Me.btnLineSave.UseVisualStyleBackColor = True
        '
        'btnLineClose
        '
        resources.ApplyResources(Me.btnLineClose, "btnLineClose")
        Me.btnLineClose.Name = "btnLineClose"
        Me.btnLineClose.UseVisualStyleBackColor = True
        '
        'cboLineStatus
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cboLineStatus, 2)
        Me.cboLineStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboLineStatus, "cboLineStatus")
        Me.cboLineStatus.Name = "cboLineStatus"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'FrmLine
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmLine"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlLine.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLineTH As System.Windows.Forms.Label
    Friend WithEvents lblLineEng As System.Windows.Forms.Label
    Friend WithEvents lblLineStatus As System.Windows.Forms.Label
    Friend WithEvents txtLineTH As System.Windows.Forms.TextBox
    Friend WithEvents txtLineEng As System.Windows.Forms.TextBox
    Friend WithEvents btnLineSave As System.Windows.Forms.Button
    Friend WithEvents btnLineClose As System.Windows.Forms.Button
    Friend WithEvents cboLineStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
