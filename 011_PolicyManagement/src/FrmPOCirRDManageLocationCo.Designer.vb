<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPOCirRDManageLocationCo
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
        Me.Blackground = New System.Windows.Forms.Panel()
        Me.TLPAll = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.ckHome = New System.Windows.Forms.CheckBox()
        Me.ckFile = New System.Windows.Forms.CheckBox()
        Me.ckPoint = New System.Windows.Forms.CheckBox()
        Me.plDueDate = New System.Windows.Forms.Panel()
        Me.RbRestart = New System.Windows.Forms.RadioButton()
        Me.RbContinue = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckMainlib = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxShipping = New System.Windows.Forms.TextBox()
        Me.pnlBackground.SuspendLayout()
        Me.Blackground.SuspendLayout()
        Me.TLPAll.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.plDueDate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Blackground)
        Me.pnlBackground.Size = New System.Drawing.Size(304, 299)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(196, 20)
        Me.lblTitle.Text = "Location Delivery"
        '
        'Blackground
        '
        Me.Blackground.Controls.Add(Me.TLPAll)
        Me.Blackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Blackground.Location = New System.Drawing.Point(2, 2)
        Me.Blackground.Name = "Blackground"
        Me.Blackground.Size = New System.Drawing.Size(300, 295)
        Me.Blackground.TabIndex = 0
        '
        'TLPAll
        '
        Me.TLPAll.ColumnCount = 2
        Me.TLPAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.33333!))
        Me.TLPAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.66667!))
        Me.TLPAll.Controls.Add(Me.Label1, 0, 1)
        Me.TLPAll.Controls.Add(Me.lbName, 1, 1)
        Me.TLPAll.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TLPAll.Controls.Add(Me.Panel1, 0, 4)
        Me.TLPAll.Controls.Add(Me.Panel2, 1, 5)
        Me.TLPAll.Controls.Add(Me.Panel3, 0, 3)
        Me.TLPAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPAll.Location = New System.Drawing.Point(0, 0)
        Me.TLPAll.Name = "TLPAll"
        Me.TLPAll.RowCount = 6
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLPAll.Size = New System.Drawing.Size(300, 295)
        Me.TLPAll.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(75, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Location :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbName.Location = New System.Drawing.Point(84, 10)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(213, 30)
        Me.lbName.TabIndex = 1
        Me.lbName.Text = "Label2"
        Me.lbName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.TLPAll.SetColumnSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Controls.Add(Me.TLP)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(294, 159)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Delivery Type"
        '
        'TLP
        '
        Me.TLP.ColumnCount = 1
        Me.TLP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP.Controls.Add(Me.ckHome, 0, 0)
        Me.TLP.Controls.Add(Me.ckFile, 0, 3)
        Me.TLP.Controls.Add(Me.ckPoint, 0, 1)
        Me.TLP.Controls.Add(Me.plDueDate, 0, 2)
        Me.TLP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP.Location = New System.Drawing.Point(10, 19)
        Me.TLP.Name = "TLP"
        Me.TLP.RowCount = 4
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TLP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TLP.Size = New System.Drawing.Size(281, 137)
        Me.TLP.TabIndex = 1
        '
        'ckHome
        '
        Me.ckHome.AutoSize = True
        Me.ckHome.Location = New System.Drawing.Point(3, 3)
        Me.ckHome.Name = "ckHome"
        Me.ckHome.Size = New System.Drawing.Size(109, 20)
        Me.ckHome.TabIndex = 0
        Me.ckHome.Text = "Home Delivery"
        Me.ckHome.UseVisualStyleBackColor = True
        '
        'ckFile
        '
        Me.ckFile.AutoSize = True
        Me.ckFile.Location = New System.Drawing.Point(3, 113)
        Me.ckFile.Name = "ckFile"
        Me.ckFile.Size = New System.Drawing.Size(96, 20)
        Me.ckFile.TabIndex = 0
        Me.ckFile.Text = "File Delivery"
        Me.ckFile.UseVisualStyleBackColor = True
        '
        'ckPoint
        '
        Me.ckPoint.AutoSize = True
        Me.ckPoint.Location = New System.Drawing.Point(3, 33)
        Me.ckPoint.Name = "ckPoint"
        Me.ckPoint.Size = New System.Drawing.Size(104, 20)
        Me.ckPoint.TabIndex = 0
        Me.ckPoint.Text = "Point Delivery"
        Me.ckPoint.UseVisualStyleBackColor = True
        '
        'plDueDate
        '
        Me.plDueDate.Controls.Add(Me.RbRestart)
        Me.plDueDate.Controls.Add(Me.RbContinue)
        Me.plDueDate.Controls.Add(Me.Label2)
        Me.plDueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plDueDate.Location = New System.Drawing.Point(3, 63)
        Me.plDueDate.Name = "plDueDate"
        Me.plDueDate.Size = New System.Drawing.Size(275, 44)
        Me.plDueDate.TabIndex = 1
        '
        'RbRestart
        '
        Me.RbRestart.AutoSize = True
        Me.RbRestart.Location = New System.Drawing.Point(122, 18)
        Me.RbRestart.Name = "RbRestart"
        Me.RbRestart.Size = New System.Drawing.Size(67, 20)
        Me.RbRestart.TabIndex = 2
        Me.RbRestart.TabStop = True
        Me.RbRestart.Text = "Restart"
        Me.RbRestart.UseVisualStyleBackColor = True
        '
        'RbContinue
        '
        Me.RbContinue.AutoSize = True
        Me.RbContinue.Location = New System.Drawing.Point(20, 18)
        Me.RbContinue.Name = "RbContinue"
        Me.RbContinue.Size = New System.Drawing.Size(76, 20)
        Me.RbContinue.TabIndex = 1
        Me.RbContinue.TabStop = True
        Me.RbContinue.Text = "Continue"
        Me.RbContinue.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(16, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(275, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Calculate due date when user receive"
        '
        'Panel1
        '
        Me.TLPAll.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.ckMainlib)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 238)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(294, 24)
        Me.Panel1.TabIndex = 5
        '
        'ckMainlib
        '
        Me.ckMainlib.AutoSize = True
        Me.ckMainlib.Location = New System.Drawing.Point(6, 1)
        Me.ckMainlib.Name = "ckMainlib"
        Me.ckMainlib.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ckMainlib.Size = New System.Drawing.Size(107, 20)
        Me.ckMainlib.TabIndex = 6
        Me.ckMainlib.Text = "Main Library"
        Me.ckMainlib.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btOk)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(84, 268)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 24)
        Me.Panel2.TabIndex = 6
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(101, 1)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(75, 23)
        Me.btCancel.TabIndex = 0
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(6, 1)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "Ok"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.TLPAll.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.tbxShipping)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 208)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(294, 24)
        Me.Panel3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Shipping Cost"
        '
        'tbxShipping
        '
        Me.tbxShipping.Location = New System.Drawing.Point(102, 0)
        Me.tbxShipping.Name = "tbxShipping"
        Me.tbxShipping.Size = New System.Drawing.Size(164, 23)
        Me.tbxShipping.TabIndex = 4
        '
        'FrmPOCirRDManageLocationCo
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(308, 323)
        Me.MaximizeBox = False
        Me.Name = "FrmPOCirRDManageLocationCo"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Location Delivery"
        Me.pnlBackground.ResumeLayout(False)
        Me.Blackground.ResumeLayout(False)
        Me.TLPAll.ResumeLayout(False)
        Me.TLPAll.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.TLP.PerformLayout()
        Me.plDueDate.ResumeLayout(False)
        Me.plDueDate.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Blackground As System.Windows.Forms.Panel
    Friend WithEvents TLPAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckFile As System.Windows.Forms.CheckBox
    Friend WithEvents ckPoint As System.Windows.Forms.CheckBox
    Friend WithEvents ckHome As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ckMainlib As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbxShipping As System.Windows.Forms.TextBox
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents plDueDate As System.Windows.Forms.Panel
    Friend WithEvents RbRestart As System.Windows.Forms.RadioButton
    Friend WithEvents RbContinue As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOk As System.Windows.Forms.Button
End Class
