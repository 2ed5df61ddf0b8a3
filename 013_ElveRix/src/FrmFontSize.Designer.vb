<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFontSize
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.lblSample = New System.Windows.Forms.Label()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnSave)
        Me.pnlBackground.Controls.Add(Me.btnDefault)
        Me.pnlBackground.Controls.Add(Me.lblSample)
        Me.pnlBackground.Controls.Add(Me.nudFontSize)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Size = New System.Drawing.Size(316, 146)
        '
        'lblTitle
        '
        Me.lblTitle.Text = "ขนาดตัวอักษร"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ขนาดตัวอักษร"
        '
        'nudFontSize
        '
        Me.nudFontSize.DecimalPlaces = 2
        Me.nudFontSize.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudFontSize.Location = New System.Drawing.Point(120, 9)
        Me.nudFontSize.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(80, 23)
        Me.nudFontSize.TabIndex = 1
        Me.nudFontSize.Value = New Decimal(New Integer() {975, 0, 0, 131072})
        '
        'lblSample
        '
        Me.lblSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSample.Location = New System.Drawing.Point(8, 42)
        Me.lblSample.Name = "lblSample"
        Me.lblSample.Size = New System.Drawing.Size(298, 56)
        Me.lblSample.TabIndex = 2
        Me.lblSample.Text = "ตัวอย่าง Sample 0123"
        Me.lblSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(8, 108)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(100, 28)
        Me.btnDefault.TabIndex = 3
        Me.btnDefault.Text = "ค่าเริ่มต้น"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(234, 108)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 28)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FrmFontSize
        '
        Me.AllowResize = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(320, 170)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Name = "FrmFontSize"
        Me.ShowPin = False
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ขนาดตัวอักษร"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSample As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
