<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgSetProcessPolicy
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbxProcessName = New System.Windows.Forms.TextBox()
        Me.btnSaveProcess = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnSaveProcess)
        Me.pnlBackground.Controls.Add(Me.tbxProcessName)
        Me.pnlBackground.Controls.Add(Me.Label1)
        Me.pnlBackground.Size = New System.Drawing.Size(465, 56)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(357, 20)
        Me.lblTitle.Text = "กำหนดประเภทกระบวนการ"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Process Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbxProcessName
        '
        Me.tbxProcessName.Location = New System.Drawing.Point(108, 16)
        Me.tbxProcessName.Name = "tbxProcessName"
        Me.tbxProcessName.Size = New System.Drawing.Size(259, 23)
        Me.tbxProcessName.TabIndex = 1
        '
        'btnSaveProcess
        '
        Me.btnSaveProcess.Location = New System.Drawing.Point(373, 16)
        Me.btnSaveProcess.Name = "btnSaveProcess"
        Me.btnSaveProcess.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveProcess.TabIndex = 46
        Me.btnSaveProcess.Text = "Save"
        Me.btnSaveProcess.UseVisualStyleBackColor = True
        '
        'DlgSetProcessPolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        ' At its designed size: Mono measures the default font smaller than 7x16 and shrank it.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(469, 80)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgSetProcessPolicy"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดประเภทกระบวนการ"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tbxProcessName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSaveProcess As System.Windows.Forms.Button

End Class
