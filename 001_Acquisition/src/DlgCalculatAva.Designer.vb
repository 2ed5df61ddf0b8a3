<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCalculatAva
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cbalance = New System.Windows.Forms.Label()
        Me.Tamount = New System.Windows.Forms.Label()
        Me.Abalance = New System.Windows.Forms.Label()
        Me.pnlBackground.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlBackground.Size = New System.Drawing.Size(310, 189)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(202, 20)
        Me.lblTitle.Text = "คำนวณงบประมาณการ"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.84615!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.15385!))
        Me.TableLayoutPanel1.Controls.Add(Me.lName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Cbalance, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Tamount, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Abalance, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(306, 185)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lName
        '
        Me.lName.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lName, 5)
        Me.lName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lName.Location = New System.Drawing.Point(13, 10)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(290, 35)
        Me.lName.TabIndex = 0
        Me.lName.Text = "BudgetUnit Name"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(13, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 35)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Current Balance"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(13, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 35)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Total Amount"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(13, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 35)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Actual Balance"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(87, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(136, 153)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(167, 29)
        Me.Panel1.TabIndex = 2
        '
        'Cbalance
        '
        Me.Cbalance.AutoSize = True
        Me.Cbalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cbalance.Location = New System.Drawing.Point(136, 45)
        Me.Cbalance.Name = "Cbalance"
        Me.Cbalance.Size = New System.Drawing.Size(167, 35)
        Me.Cbalance.TabIndex = 3
        Me.Cbalance.Text = "0.00 Baht"
        Me.Cbalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tamount
        '
        Me.Tamount.AutoSize = True
        Me.Tamount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tamount.Location = New System.Drawing.Point(136, 80)
        Me.Tamount.Name = "Tamount"
        Me.Tamount.Size = New System.Drawing.Size(167, 35)
        Me.Tamount.TabIndex = 3
        Me.Tamount.Text = "- 0.00 Baht"
        Me.Tamount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Abalance
        '
        Me.Abalance.AutoSize = True
        Me.Abalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Abalance.Location = New System.Drawing.Point(136, 115)
        Me.Abalance.Name = "Abalance"
        Me.Abalance.Size = New System.Drawing.Size(167, 35)
        Me.Abalance.TabIndex = 3
        Me.Abalance.Text = "0.00 Baht"
        Me.Abalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DlgCalculatAva
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(314, 213)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgCalculatAva"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "คำนวณงบประมาณการ"
        Me.pnlBackground.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Cbalance As System.Windows.Forms.Label
    Friend WithEvents Tamount As System.Windows.Forms.Label
    Friend WithEvents Abalance As System.Windows.Forms.Label
End Class
