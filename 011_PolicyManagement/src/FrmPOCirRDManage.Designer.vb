<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManage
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
        Me.plBackGround = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbDeSC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.plck = New System.Windows.Forms.Panel()
        Me.ckOpen = New System.Windows.Forms.CheckBox()
        Me.LDtType = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.plBackGround.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.plck.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plBackGround)
        Me.pnlBackground.Size = New System.Drawing.Size(283, 156)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(175, 20)
        Me.lblTitle.Text = "Delivery Type"
        '
        'plBackGround
        '
        Me.plBackGround.Controls.Add(Me.TableLayoutPanel1)
        Me.plBackGround.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plBackGround.Location = New System.Drawing.Point(2, 2)
        Me.plBackGround.Name = "plBackGround"
        Me.plBackGround.Size = New System.Drawing.Size(279, 152)
        Me.plBackGround.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.97132!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.02868!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbDeSC, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.plck, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LDtType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(279, 152)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 35)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Delivery Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbDeSC
        '
        Me.tbDeSC.Location = New System.Drawing.Point(147, 48)
        Me.tbDeSC.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.tbDeSC.Name = "tbDeSC"
        Me.tbDeSC.Size = New System.Drawing.Size(113, 23)
        Me.tbDeSC.TabIndex = 7
        Me.tbDeSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(10, 45)
        Me.Label3.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 35)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Default Shipping cost"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'plck
        '
        Me.plck.Controls.Add(Me.ckOpen)
        Me.plck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plck.Location = New System.Drawing.Point(10, 83)
        Me.plck.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.plck.Name = "plck"
        Me.plck.Size = New System.Drawing.Size(131, 29)
        Me.plck.TabIndex = 4
        '
        'ckOpen
        '
        Me.ckOpen.AutoSize = True
        Me.ckOpen.Location = New System.Drawing.Point(5, 6)
        Me.ckOpen.Name = "ckOpen"
        Me.ckOpen.Size = New System.Drawing.Size(57, 20)
        Me.ckOpen.TabIndex = 3
        Me.ckOpen.Text = "Open"
        Me.ckOpen.UseVisualStyleBackColor = True
        '
        'LDtType
        '
        Me.LDtType.AutoSize = True
        Me.LDtType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LDtType.Location = New System.Drawing.Point(147, 10)
        Me.LDtType.Name = "LDtType"
        Me.LDtType.Size = New System.Drawing.Size(129, 35)
        Me.LDtType.TabIndex = 9
        Me.LDtType.Text = "Label1"
        Me.LDtType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 118)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(273, 31)
        Me.FlowLayoutPanel1.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOk)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(323, 28)
        Me.Panel1.TabIndex = 0
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(144, 2)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(57, 2)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "OK"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'FrmPOCirRDManage
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 180)
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirRDManage"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery Type"
        Me.pnlBackground.ResumeLayout(False)
        Me.plBackGround.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.plck.ResumeLayout(False)
        Me.plck.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents plBackGround As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents plck As System.Windows.Forms.Panel
    Friend WithEvents ckOpen As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbDeSC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents LDtType As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
