<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgProcessAnalysis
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
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lbAnalysis = New System.Windows.Forms.Label()
        Me.progressStatus = New System.Windows.Forms.ProgressBar()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.pnlBackground.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.Panel1)
        Me.pnlBackground.Size = New System.Drawing.Size(421, 74)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(313, 20)
        Me.lblTitle.Text = "วิเคราะห์ข้อมูล"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblProgress)
        Me.Panel1.Controls.Add(Me.lbAnalysis)
        Me.Panel1.Controls.Add(Me.progressStatus)
        Me.Panel1.Controls.Add(Me.btnStop)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(417, 70)
        Me.Panel1.TabIndex = 0
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(262, 14)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(67, 16)
        Me.lblProgress.TabIndex = 10
        Me.lblProgress.Text = "?/?"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblProgress.Visible = False
        '
        'lbAnalysis
        '
        Me.lbAnalysis.AutoSize = True
        Me.lbAnalysis.Location = New System.Drawing.Point(3, 36)
        Me.lbAnalysis.Name = "lbAnalysis"
        Me.lbAnalysis.Size = New System.Drawing.Size(81, 16)
        Me.lbAnalysis.TabIndex = 9
        Me.lbAnalysis.Text = "การวิเคราะห์ :"
        '
        'progressStatus
        '
        Me.progressStatus.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.progressStatus.ForeColor = System.Drawing.Color.Honeydew
        Me.progressStatus.Location = New System.Drawing.Point(84, 33)
        Me.progressStatus.Name = "progressStatus"
        Me.progressStatus.Size = New System.Drawing.Size(245, 23)
        Me.progressStatus.TabIndex = 8
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(335, 33)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(64, 23)
        Me.btnStop.TabIndex = 7
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'DlgProcessAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 98)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgProcessAnalysis"
        Me.ShowVersion = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "วิเคราะห์ข้อมูล"
        Me.pnlBackground.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents lbAnalysis As System.Windows.Forms.Label
    Public WithEvents progressStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnStop As Button
End Class
