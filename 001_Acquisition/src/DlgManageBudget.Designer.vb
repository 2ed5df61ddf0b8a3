<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgManageBudget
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
        Me.PlManageBudget = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbxBCODE = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tbxBNAME = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.BtSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dtpDOpen = New System.Windows.Forms.DateTimePicker()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dtpTOpen = New System.Windows.Forms.DateTimePicker()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.dtpDClose = New System.Windows.Forms.DateTimePicker()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.dtpTClose = New System.Windows.Forms.DateTimePicker()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cbClose = New System.Windows.Forms.CheckBox()
        Me.pnlBackground.SuspendLayout()
        Me.PlManageBudget.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.PlManageBudget)
        Me.pnlBackground.Size = New System.Drawing.Size(343, 316)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(235, 20)
        Me.lblTitle.Text = "ManageBudget"
        '
        'PlManageBudget
        '
        Me.PlManageBudget.Controls.Add(Me.TableLayoutPanel1)
        Me.PlManageBudget.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlManageBudget.Location = New System.Drawing.Point(2, 2)
        Me.PlManageBudget.Name = "PlManageBudget"
        Me.PlManageBudget.Size = New System.Drawing.Size(339, 312)
        Me.PlManageBudget.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.42857!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.57143!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 1, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(339, 312)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tbxBCODE)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(95, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(241, 29)
        Me.Panel2.TabIndex = 2
        '
        'tbxBCODE
        '
        Me.tbxBCODE.Location = New System.Drawing.Point(3, 2)
        Me.tbxBCODE.Name = "tbxBCODE"
        Me.tbxBCODE.Size = New System.Drawing.Size(220, 23)
        Me.tbxBCODE.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tbxBNAME)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(95, 58)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(241, 29)
        Me.Panel4.TabIndex = 4
        '
        'tbxBNAME
        '
        Me.tbxBNAME.Location = New System.Drawing.Point(3, 4)
        Me.tbxBNAME.Name = "tbxBNAME"
        Me.tbxBNAME.Size = New System.Drawing.Size(220, 23)
        Me.tbxBNAME.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 35)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Budget CODE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 35)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Budget Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 35)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Open Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 35)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Open Time"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 35)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Close Date"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 35)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Close Time"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 35)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Status"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtCancel)
        Me.Panel1.Controls.Add(Me.BtSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(95, 268)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(241, 38)
        Me.Panel1.TabIndex = 7
        '
        'BtCancel
        '
        Me.BtCancel.Location = New System.Drawing.Point(124, 8)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtCancel.TabIndex = 0
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'BtSave
        '
        Me.BtSave.Location = New System.Drawing.Point(43, 8)
        Me.BtSave.Name = "BtSave"
        Me.BtSave.Size = New System.Drawing.Size(75, 23)
        Me.BtSave.TabIndex = 0
        Me.BtSave.Text = "Save"
        Me.BtSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dtpDOpen)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(95, 93)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(241, 29)
        Me.Panel3.TabIndex = 8
        '
        'dtpDOpen
        '
        Me.dtpDOpen.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpDOpen.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDOpen.Location = New System.Drawing.Point(0, 0)
        Me.dtpDOpen.Name = "dtpDOpen"
        Me.dtpDOpen.Size = New System.Drawing.Size(119, 23)
        Me.dtpDOpen.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dtpTOpen)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(95, 128)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(241, 29)
        Me.Panel5.TabIndex = 8
        '
        'dtpTOpen
        '
        Me.dtpTOpen.CustomFormat = "HH:mm"
        Me.dtpTOpen.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpTOpen.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTOpen.Location = New System.Drawing.Point(0, 0)
        Me.dtpTOpen.Name = "dtpTOpen"
        Me.dtpTOpen.ShowUpDown = True
        Me.dtpTOpen.Size = New System.Drawing.Size(59, 23)
        Me.dtpTOpen.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.dtpDClose)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(95, 163)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(241, 29)
        Me.Panel6.TabIndex = 8
        '
        'dtpDClose
        '
        Me.dtpDClose.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpDClose.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDClose.Location = New System.Drawing.Point(0, 0)
        Me.dtpDClose.Name = "dtpDClose"
        Me.dtpDClose.Size = New System.Drawing.Size(119, 23)
        Me.dtpDClose.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.dtpTClose)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(95, 198)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(241, 29)
        Me.Panel7.TabIndex = 8
        '
        'dtpTClose
        '
        Me.dtpTClose.CustomFormat = "HH:mm"
        Me.dtpTClose.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpTClose.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTClose.Location = New System.Drawing.Point(0, 0)
        Me.dtpTClose.Name = "dtpTClose"
        Me.dtpTClose.ShowUpDown = True
        Me.dtpTClose.Size = New System.Drawing.Size(59, 23)
        Me.dtpTClose.TabIndex = 1
        Me.dtpTClose.Value = New Date(2020, 6, 24, 23, 59, 59, 0)
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cbClose)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(95, 233)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(241, 29)
        Me.Panel8.TabIndex = 8
        '
        'cbClose
        '
        Me.cbClose.AutoSize = True
        Me.cbClose.Location = New System.Drawing.Point(3, 6)
        Me.cbClose.Name = "cbClose"
        Me.cbClose.Size = New System.Drawing.Size(58, 20)
        Me.cbClose.TabIndex = 1
        Me.cbClose.Text = "Close"
        Me.cbClose.UseVisualStyleBackColor = True
        '
        'DlgManageBudget
        '
        Me.AllowResize = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(347, 340)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgManageBudget"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ManageBudget"
        Me.pnlBackground.ResumeLayout(False)
        Me.PlManageBudget.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PlManageBudget As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tbxBCODE As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents tbxBNAME As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtCancel As Button
    Friend WithEvents BtSave As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents dtpDOpen As DateTimePicker
    Friend WithEvents Panel5 As Panel
    Friend WithEvents dtpTOpen As DateTimePicker
    Friend WithEvents Panel6 As Panel
    Friend WithEvents dtpDClose As DateTimePicker
    Friend WithEvents Panel7 As Panel
    Friend WithEvents dtpTClose As DateTimePicker
    Friend WithEvents Panel8 As Panel
    Friend WithEvents cbClose As CheckBox
End Class
