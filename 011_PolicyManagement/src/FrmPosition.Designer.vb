<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPosition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPosition))
        Me.pnlPosition = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPositionTH = New System.Windows.Forms.Label()
        Me.lblPositionEng = New System.Windows.Forms.Label()
        Me.lblPositionDesc = New System.Windows.Forms.Label()
        Me.txtPositionTH = New System.Windows.Forms.TextBox()
        Me.txtPositionEng = New System.Windows.Forms.TextBox()
        Me.btnPositionSve = New System.Windows.Forms.Button()
        Me.btnPositionClose = New System.Windows.Forms.Button()
        Me.cboPostionStatus = New System.Windows.Forms.ComboBox()
        Me.cboPositionLine = New System.Windows.Forms.ComboBox()
        Me.txtPositionDesc = New System.Windows.Forms.TextBox()
        Me.lblPositionLine = New System.Windows.Forms.Label()
        Me.lblPostionStatus = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.pnlPosition.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.pnlPosition)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        '
        'pnlPosition
        '
        Me.pnlPosition.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.pnlPosition, "pnlPosition")
        Me.pnlPosition.Name = "pnlPosition"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblPositionTH, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPositionEng, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPositionDesc, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPositionTH, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPositionEng, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnPositionSve, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.btnPositionClose, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cboPostionStatus, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.cboPositionLine, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPositionDesc, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPositionLine, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPostionStatus, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 4, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblPositionTH
        '
        resources.ApplyResources(Me.lblPositionTH, "lblPositionTH")
        Me.lblPositionTH.Name = "lblPositionTH"
        '
        'lblPositionEng
        '
        resources.ApplyResources(Me.lblPositionEng, "lblPositionEng")
        Me.lblPositionEng.Name = "lblPositionEng"
        '
        'lblPositionDesc
        '
        resources.ApplyResources(Me.lblPositionDesc, "lblPositionDesc")
        Me.lblPositionDesc.Name = "lblPositionDesc"
        '
        'txtPositionTH
        '
        Me.txtPositionTH.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtPositionTH, 3)
        resources.ApplyResources(Me.txtPositionTH, "txtPositionTH")
        Me.txtPositionTH.Name = "txtPositionTH"
        Me.txtPositionTH.ReadOnly = True
        '
        'txtPositionEng
        '
        Me.txtPositionEng.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtPositionEng, 3)
        resources.ApplyResources(Me.txtPositionEng, "txtPositionEng")
        Me.txtPositionEng.Name = "txtPositionEng"
        Me.txtPositionEng.ReadOnly = True
        '
        'btnPositionSve
        '
        resources.ApplyResources(Me.btnPositionSve, "btnPositionSve")
        Me.btnPositionSve.Name = "btnPositionSve"
        Me.btnPositionSve.UseVisualStyleBackColor = True
        '
        'btnPositionClose
        '
        resources.ApplyResources(Me.btnPositionClose, "btnPositionClose")
        Me.btnPositionClose.Name = "btnPositionClose"
        Me.btnPositionClose.UseVisualStyleBackColor = True
        '
        'cboPostionStatus
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cboPostionStatus, 2)
        Me.cboPostionStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPostionStatus.FormattingEnabled = True
        resources.ApplyResources(Me.cboPostionStatus, "cboPostionStatus")
        Me.cboPostionStatus.Name = "cboPostionStatus"
        '
        'cboPositionLine
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.cboPositionLine, 3)
        Me.cboPositionLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPositionLine.FormattingEnabled = True
        resources.ApplyResources(Me.cboPositionLine, "cboPositionLine")
        Me.cboPositionLine.Name = "cboPositionLine"
        '
        'txtPositionDesc
        '
        Me.txtPositionDesc.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtPositionDesc, 3)
        resources.ApplyResources(Me.txtPositionDesc, "txtPositionDesc")
        Me.txtPositionDesc.Name = "txtPositionDesc"
        Me.txtPositionDesc.ReadOnly = True
        '
        'lblPositionLine
        '
        resources.ApplyResources(Me.lblPositionLine, "lblPositionLine")
        Me.lblPositionLine.Name = "lblPositionLine"
        '
        'lblPostionStatus
        '
        resources.ApplyResources(Me.lblPostionStatus, "lblPostionStatus")
        Me.lblPostionStatus.Name = "lblPostionStatus"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'FrmPosition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmPosition"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlPosition.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPosition As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPositionTH As System.Windows.Forms.Label
    Friend WithEvents lblPositionEng As System.Windows.Forms.Label
    Friend WithEvents lblPositionDesc As System.Windows.Forms.Label
    Friend WithEvents txtPositionTH As System.Windows.Forms.TextBox
    Friend WithEvents txtPositionEng As System.Windows.Forms.TextBox
    Friend WithEvents btnPositionSve As System.Windows.Forms.Button
    Friend WithEvents btnPositionClose As System.Windows.Forms.Button
    Friend WithEvents cboPostionStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboPositionLine As System.Windows.Forms.ComboBox
    Friend WithEvents txtPositionDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblPositionLine As System.Windows.Forms.Label
    Friend WithEvents lblPostionStatus As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
