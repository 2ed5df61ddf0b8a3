<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManageLogCo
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
        Me.tbxLogCOLink = New System.Windows.Forms.TextBox
        Me.tbxLogCOName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btLogCoCancel = New System.Windows.Forms.Button
        Me.btLogCoOK = New System.Windows.Forms.Button
        Me.pnlBackground.SuspendLayout()
        Me.plBackGround.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.plBackGround)
        Me.pnlBackground.Size = New System.Drawing.Size(522, 164)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(414, 20)
        Me.lblTitle.Text = "Logistic Company"
        '
        'plBackGround
        '
        Me.plBackGround.Controls.Add(Me.TableLayoutPanel1)
        Me.plBackGround.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plBackGround.Location = New System.Drawing.Point(2, 2)
        Me.plBackGround.Name = "plBackGround"
        Me.plBackGround.Size = New System.Drawing.Size(518, 160)
        Me.plBackGround.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.38996!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 88.61004!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxLogCOLink, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbxLogCOName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(518, 160)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbxLogCOLink
        '
        Me.tbxLogCOLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbxLogCOLink.Location = New System.Drawing.Point(61, 48)
        Me.tbxLogCOLink.Multiline = True
        Me.tbxLogCOLink.Name = "tbxLogCOLink"
        Me.tbxLogCOLink.Size = New System.Drawing.Size(454, 74)
        Me.tbxLogCOLink.TabIndex = 1
        '
        'tbxLogCOName
        '
        Me.tbxLogCOName.Location = New System.Drawing.Point(61, 13)
        Me.tbxLogCOName.Name = "tbxLogCOName"
        Me.tbxLogCOName.Size = New System.Drawing.Size(285, 23)
        Me.tbxLogCOName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(10, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 26)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "URL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btLogCoCancel)
        Me.Panel1.Controls.Add(Me.btLogCoOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(61, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(454, 29)
        Me.Panel1.TabIndex = 4
        '
        'btLogCoCancel
        '
        Me.btLogCoCancel.Location = New System.Drawing.Point(190, 3)
        Me.btLogCoCancel.Name = "btLogCoCancel"
        Me.btLogCoCancel.Size = New System.Drawing.Size(75, 23)
        Me.btLogCoCancel.TabIndex = 1
        Me.btLogCoCancel.Text = "Cancel"
        Me.btLogCoCancel.UseVisualStyleBackColor = True
        '
        'btLogCoOK
        '
        Me.btLogCoOK.Location = New System.Drawing.Point(98, 3)
        Me.btLogCoOK.Name = "btLogCoOK"
        Me.btLogCoOK.Size = New System.Drawing.Size(75, 23)
        Me.btLogCoOK.TabIndex = 0
        Me.btLogCoOK.Text = "OK"
        Me.btLogCoOK.UseVisualStyleBackColor = True
        '
        'FrmPOCirRDManageLogCo
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 188)
        Me.Name = "FrmPOCirRDManageLogCo"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logistic Company"
        Me.pnlBackground.ResumeLayout(False)
        Me.plBackGround.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents plBackGround As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbxLogCOLink As System.Windows.Forms.TextBox
    Friend WithEvents tbxLogCOName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btLogCoCancel As System.Windows.Forms.Button
    Friend WithEvents btLogCoOK As System.Windows.Forms.Button
End Class
