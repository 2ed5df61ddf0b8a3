<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManageReqType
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
        Me.plBackGround = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btReqCancel = New System.Windows.Forms.Button
        Me.btReqOK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ckReqOpen = New System.Windows.Forms.CheckBox
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbxMTC = New System.Windows.Forms.TextBox
        Me.tbxCRate = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LReqType = New System.Windows.Forms.Label
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.LReqDesc = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.tbxAgr = New System.Windows.Forms.TextBox
        Me.pnlBackground.SuspendLayout()
        Me.plBackGround.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plBackGround)
        Me.pnlBackground.Size = New System.Drawing.Size(469, 353)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(361, 20)
        Me.lblTitle.Text = "Request Type"
        '
        'plBackGround
        '
        Me.plBackGround.Controls.Add(Me.TableLayoutPanel1)
        Me.plBackGround.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plBackGround.Location = New System.Drawing.Point(2, 2)
        Me.plBackGround.Name = "plBackGround"
        Me.plBackGround.Size = New System.Drawing.Size(465, 349)
        Me.plBackGround.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.49138!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.50862!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ckReqOpen, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LReqType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 349)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Request Type : "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(10, 142)
        Me.Label3.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Agreement"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btReqCancel)
        Me.Panel1.Controls.Add(Me.btReqOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(112, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 34)
        Me.Panel1.TabIndex = 1
        '
        'btReqCancel
        '
        Me.btReqCancel.Location = New System.Drawing.Point(109, 6)
        Me.btReqCancel.Name = "btReqCancel"
        Me.btReqCancel.Size = New System.Drawing.Size(75, 23)
        Me.btReqCancel.TabIndex = 2
        Me.btReqCancel.Text = "Cancel"
        Me.btReqCancel.UseVisualStyleBackColor = True
        '
        'btReqOK
        '
        Me.btReqOK.Location = New System.Drawing.Point(25, 6)
        Me.btReqOK.Name = "btReqOK"
        Me.btReqOK.Size = New System.Drawing.Size(75, 23)
        Me.btReqOK.TabIndex = 2
        Me.btReqOK.Text = "OK"
        Me.btReqOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(10, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Description"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckReqOpen
        '
        Me.ckReqOpen.AutoSize = True
        Me.ckReqOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ckReqOpen.Location = New System.Drawing.Point(10, 242)
        Me.ckReqOpen.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.ckReqOpen.Name = "ckReqOpen"
        Me.ckReqOpen.Size = New System.Drawing.Size(96, 29)
        Me.ckReqOpen.TabIndex = 4
        Me.ckReqOpen.Text = "Open"
        Me.ckReqOpen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 277)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(459, 29)
        Me.FlowLayoutPanel3.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tbxMTC)
        Me.Panel2.Controls.Add(Me.tbxCRate)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(450, 26)
        Me.Panel2.TabIndex = 0
        '
        'tbxMTC
        '
        Me.tbxMTC.Location = New System.Drawing.Point(336, 1)
        Me.tbxMTC.Name = "tbxMTC"
        Me.tbxMTC.Size = New System.Drawing.Size(100, 23)
        Me.tbxMTC.TabIndex = 1
        Me.tbxMTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxCRate
        '
        Me.tbxCRate.Location = New System.Drawing.Point(73, 1)
        Me.tbxCRate.Name = "tbxCRate"
        Me.tbxCRate.Size = New System.Drawing.Size(82, 23)
        Me.tbxCRate.TabIndex = 1
        Me.tbxCRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(212, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Maximum Total Cost"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(161, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "/Page."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Cost Rate"
        '
        'LReqType
        '
        Me.LReqType.AutoSize = True
        Me.LReqType.BackColor = System.Drawing.Color.White
        Me.LReqType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LReqType.Location = New System.Drawing.Point(112, 10)
        Me.LReqType.Margin = New System.Windows.Forms.Padding(3, 0, 23, 0)
        Me.LReqType.Name = "LReqType"
        Me.LReqType.Size = New System.Drawing.Size(330, 35)
        Me.LReqType.TabIndex = 6
        Me.LReqType.Text = "Lable"
        Me.LReqType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel2.Controls.Add(Me.LReqDesc)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 73)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(459, 66)
        Me.FlowLayoutPanel2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(396, 0)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Label5"
        '
        'LReqDesc
        '
        Me.LReqDesc.BackColor = System.Drawing.Color.White
        Me.LReqDesc.Location = New System.Drawing.Point(10, 0)
        Me.LReqDesc.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.LReqDesc.Name = "LReqDesc"
        Me.LReqDesc.Size = New System.Drawing.Size(429, 59)
        Me.LReqDesc.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.tbxAgr)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 170)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(459, 66)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'tbxAgr
        '
        Me.tbxAgr.Location = New System.Drawing.Point(10, 3)
        Me.tbxAgr.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.tbxAgr.Multiline = True
        Me.tbxAgr.Name = "tbxAgr"
        Me.tbxAgr.Size = New System.Drawing.Size(429, 63)
        Me.tbxAgr.TabIndex = 0
        '
        'FrmPOCirRDManageReqType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 377)
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirRDManageReqType"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Request Type"
        Me.pnlBackground.ResumeLayout(False)
        Me.plBackGround.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents plBackGround As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btReqCancel As System.Windows.Forms.Button
    Friend WithEvents btReqOK As System.Windows.Forms.Button
    Friend WithEvents ckReqOpen As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LReqType As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LReqDesc As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tbxAgr As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbxMTC As System.Windows.Forms.TextBox
    Friend WithEvents tbxCRate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
